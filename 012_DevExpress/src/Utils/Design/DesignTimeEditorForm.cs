/*
 * Hosts a design-time editor in a skinned form: pnlFrame holds the editor content, and a bottom
 * strip holds a product label on the left and a right-aligned button stack with a Close button. On
 * load it applies a look-and-feel found through the edited component's site services or through
 * the form's own, using a stored or default palette name. It also queries product info for the
 * license image. When the border painter supplies a style dropdown in the caption, picking an item
 * saves that skin name, refreshes the root look-and-feel, shows a notice and closes the form.
 * ReopenFormCore can later reopen the editor through the component's designer once the application
 * goes idle after a thread-modal section.
 */
using DevExpress.Skins;
using DevExpress.Skins.XtraForm;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Internal;
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Localization;
using System.Linq;
using DevExpress.Utils.About;
using DevExpress.XtraEditors.Repository;
using System.Reflection;
using System.Text;
using DevExpress.LookAndFeel.DesignService;
using DevExpress.Utils.Themes;

namespace DevExpress.Utils.Design {
    /// <summary>
    /// pnlFrame starts empty and ButtonsPanel starts with only the Close button; both are exposed
    /// so content and extra buttons can be added.
    /// </summary>
    public class DesignTimeEditorForm : XtraDesignForm {
        [BrowsableAttribute(false), EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public static string DefaultDesignerSkinPaletteName = SkinSvgPalette.Bezier.VS2019Blue.ToString();
        /// <summary>
        /// Created lazily by Store; when RegistryStorePath is empty it stays null, so
        /// CreatePropertyStore runs again on each access.
        /// </summary>
        PropertyStore storeCore;
        protected StackPanelControl btnsPanel;
        protected LabelControl productLabel;
        protected internal SidePanel pnlBottom;
        /// <summary>
        /// Set by InitEditingObject and used as the service source for style changes and product
        /// info; Dispose keeps it only while isStyleChanging is true, and ReopenFormCore takes and
        /// clears it.
        /// </summary>
        protected object editingComponentCore;
        protected SimpleButton closeButton;
        protected Panel pnlMainForm;
        protected PanelControl pnlFrame;
        private bool showStyleSelectorButtonCore;
        /// <summary>
        /// True from the start of ReopenForm until its message box returns; ReopenFormCore also
        /// resets it.
        /// </summary>
        private bool isStyleChanging;
        /// <summary>
        /// Set only when LookAndFeel.SetStyle reports success; OnLoad skips its own InitLookAndFeel
        /// call while it is true, and hiding the form clears it.
        /// </summary>
        private bool lookAndFeelInitialized = false;

        public DesignTimeEditorForm() {
            this.SuspendLayout();
            InitializeComponent();
            // ResumeLayout(false) re-enables layout without forcing an immediate layout pass.
            this.ResumeLayout(false);
        }

        /// <summary>
        /// While true, Dispose returns at once, so the editing object, the popup handler and the
        /// base disposal are all left in place.
        /// </summary>
        public bool LockDispose { get; set; }
        protected override void Dispose(bool disposing) {
            if (LockDispose)
                return;
            if(!isStyleChanging)
                editingComponentCore = null;
            if (disposing) {
                // Detaches the popup ItemClick handler only if the painter still exposes a style
                // selector.
                UnsubscribeOnStyleSelectorItemClick();
            }
            base.Dispose(disposing);
        }
        protected FormCaptionButtonCollection CaptionButtons {
            get {
                // StyleSelector, the popup subscribe helpers and InitStyles all rely on this null
                // result when the painter is of another type.
                if(!(FormPainter is DesignTimeEditorFormBorderPainter)) return null;
                return (FormPainter as DesignTimeEditorFormBorderPainter).CaptionButtons;
            }
        }
        protected FormCaptionDropdownButton StyleSelector {
            get {
                if(CaptionButtons == null) return null;
                // The Style entry is cast with as, so a button of another kind in that slot also
                // yields null.
                return CaptionButtons[FormCaptionButtonKind.Style] as FormCaptionDropdownButton;
            }
        }
        public virtual bool ShowStyleSelectorButton {
            get { return false; }
            set {
                // A changed value goes to the core method, which rewires the popup handler around
                // the caption-button rebuild.
                if(showStyleSelectorButtonCore == value) return;
                SetShowStyleSelectorButtonCore(value);
            }
        }
        public override bool ShowAssemblyVersion {
            get {
                return base.ShowAssemblyVersion;
            }
            set {
                // Compares with the base value so OnShowAssemblyVersionChanged, which toggles
                // productLabel visibility, runs only on a real change.
                if (ShowAssemblyVersion == value) return;
                base.ShowAssemblyVersion = value;
                OnShowAssemblyVersionChanged();
            }
        }
        protected virtual int StyleSelectorWidth {
            get {
                return 150;
            }
        }
        /// <summary>
        /// MainPadding, FramePadding and BottomPanelPadding are read by InitializeComponent from
        /// the base constructor, so an override runs before the derived constructor body and can
        /// rely only on field initializers.
        /// </summary>
        protected virtual Padding MainPadding {
            get {
                return Padding.Empty;
            }
        }
        protected virtual Padding FramePadding {
            get {
                return new Padding(24, 24, 24, 24);
            }
        }
        protected virtual Padding BottomPanelPadding {
            get {
                // Read only once during construction, so a later change in UseDefaultSkin does not
                // re-pad the bottom panel.
                return UseDefaultSkin
                    ? new Padding(20, 15, 24, 9)
                    : new Padding(20, 13, 24, 12);
            }
        }
        protected internal virtual Image LicenseImage {
            get {
                var formPainter = FormPainter as DesignTimeEditorFormBorderPainter;
                // A null image makes UpdateProductLabelImage leave the label without an image.
                if(formPainter == null) return null;
                return formPainter.LicenseImage;
            }
        }
        public virtual string ContextualTitle {
            get; set;
        }
        protected override string AssemblyName {
            get { return "Version " + GetType().Assembly.GetName().Version.ToString(); }
        }
        protected PropertyStore Store {
            get {
                if(storeCore == null)
                    storeCore = CreatePropertyStore();
                return storeCore;
            }
        }
        public bool UseDefaultSkin {
            get { return RegistryDesignerSkinHelper.CanUseDefaultControlDesignersSkin; }
        }
        protected virtual string RegistryStorePath {
            // Null here makes CreatePropertyStore return null, so StorePropertiesBeforeReopen does
            // nothing.
            get { return null; }
        }
        public StackPanelControl ButtonsPanel {
            get { return btnsPanel; }
        }

        protected override FormPainter CreateFormBorderPainter() {
            // Supplies the painter type that CaptionButtons, StyleSelector, LicenseImage and
            // GetClientRectOffset cast to.
            return new DesignTimeEditorFormBorderPainter(this, LookAndFeel);
        }

        /// <summary>
        /// pnlFrame is added before pnlBottom, and btnsPanel before productLabel, so each Fill
        /// control gets the lower child index; WinForms docks that index last, leaving Fill only
        /// the space the edge-docked sibling does not take.
        /// </summary>
        private void InitializeComponent() {
            this.btnsPanel = new StackPanelControl();
            this.closeButton = new DevExpress.XtraEditors.SimpleButton();
            this.productLabel = new DevExpress.XtraEditors.LabelControl();
            this.pnlFrame = new DevExpress.XtraEditors.PanelControl();
            this.pnlBottom = new DevExpress.XtraEditors.SidePanel();
            this.pnlMainForm = new System.Windows.Forms.Panel();
            this.pnlMainForm.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlFrame
            // 
            this.pnlFrame.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.pnlFrame.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlFrame.Padding = FramePadding;
            this.pnlFrame.TabIndex = 15;
            this.pnlFrame.Name = "pnlFrame";
            // 
            // closeButton
            // 
            this.closeButton.Size = new System.Drawing.Size(90, 30);
            this.closeButton.Click += new System.EventHandler(this.OnCloseButtonClick);
            this.closeButton.Text = "Close";
            // 
            // pnlBottom
            // 
            this.pnlBottom.Padding = BottomPanelPadding;
            this.pnlBottom.Height = 55;
            this.pnlBottom.AllowResize = false;
            this.pnlBottom.AllowSnap = false;
            this.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlBottom.Controls.Add(this.btnsPanel);
            this.pnlBottom.Controls.Add(this.productLabel);
            this.pnlBottom.Name = "pnlFrame";
            // 
            // btnsPanel
            // 
            this.btnsPanel.Dock = DockStyle.Fill;
            this.btnsPanel.ItemIndent = 5;
            this.btnsPanel.Padding = new Padding(24, 0, 0, 0);
            this.btnsPanel.ContentAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.btnsPanel.AutoSizeMode = StackPanelAutoSizeMode.None;
            this.btnsPanel.Controls.Add(this.closeButton);
            this.btnsPanel.Name = "buttonsPanel";
            //
            // productLabel
            //
            this.productLabel.Dock = System.Windows.Forms.DockStyle.Left;
            this.productLabel.AutoSizeMode = LabelAutoSizeMode.None;
            this.productLabel.Width = 200;
            this.productLabel.Text = AssemblyName;
            // 
            // pnlMainForm
            // 
            this.pnlMainForm.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainForm.Location = new System.Drawing.Point(0, 0);
            this.pnlMainForm.Padding = MainPadding;
            this.pnlMainForm.Controls.Add(this.pnlFrame);
            this.pnlMainForm.Controls.Add(this.pnlBottom);
            this.pnlMainForm.Name = "pnlMainForm";
            // 
            // BaseDesignerForm
            // 
            this.Controls.Add(this.pnlMainForm);
            this.MinimizeBox = false;
            this.Padding = new System.Windows.Forms.Padding(0);
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Name = "BaseDesignerForm";
            this.ShowInTaskbar = false;
            this.Controls.SetChildIndex(this.pnlMainForm, 0);
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.pnlMainForm.ResumeLayout(false);
            this.ResumeLayout(false);
        }


        protected override void InitializeDesignSettings() {
            // Base design settings are applied only in design mode.
            if(!DesignTimeTools.IsDesignMode)
                return;
            base.InitializeDesignSettings();
        }
        protected virtual void ReopenForm() {
            // Keeps editingComponentCore alive if the form is disposed during the save or the
            // modal notice; the flag is cleared before Close so closing releases it.
            isStyleChanging = true;
            StorePropertiesBeforeReopen();
            XtraMessageBox.Show(LookAndFeel, "The current theme has been changed. This dialog will be closed to apply the new theme. Please open the dialog again to proceed.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Information);
            isStyleChanging = false;
            Close();
        }
        protected virtual void StorePropertiesBeforeReopen() {
            if(Store == null)
                return;
            // The hook runs first, so whatever it writes into Store is included when Store.Store()
            // persists.
            StoreProperties();
            Store.Store();
        }
        protected virtual void OnShowAssemblyVersionChanged() {
            if (productLabel != null)
                productLabel.Visible = ShowAssemblyVersion;
        }
        protected virtual void OnLeaveThreadModal(object sender, EventArgs ea) {
            // One-shot: it detaches itself and waits for the next Idle, so the reopen happens
            // after the modal loop has unwound.
            Application.LeaveThreadModal -= OnLeaveThreadModal;
            Application.Idle += OnApplicationIdle;
        }
        void OnApplicationIdle(object sender, EventArgs e) {
            // Also detaches itself, so ReopenFormCore runs once for each LeaveThreadModal.
            Application.Idle -= OnApplicationIdle;
            ReopenFormCore();
        }
        protected void ReopenFormCore() {
            var component = editingComponentCore as IComponent;
            // Cleared before the checks, so a second call finds null and returns; without a site
            // or an IDesignerHost nothing is reopened.
            editingComponentCore = null;
            isStyleChanging = false;
            if(component == null || component.Site == null)
                return;
            var designerHost = component.Site.GetService(typeof(IDesignerHost)) as IDesignerHost;
            if(designerHost == null)
                return;
            var designer = designerHost.GetDesigner(component);
            DesignerActionListHelperWrapper.InvokeDesignerEditorForm(this, designer);
        }
        protected virtual void SetShowStyleSelectorButtonCore(bool value) {
            // The old popup's handler is removed before UpdateCaptionButtons may replace the style
            // button, and is then attached to whatever StyleSelector returns afterwards.
            UnsubscribeOnStyleSelectorItemClick();
            this.showStyleSelectorButtonCore = value;
            UpdateStyleSelector();
            SubscribeOnStyleSelectorItemClick();
        }
        void SubscribeOnStyleSelectorItemClick() {
            if(StyleSelector != null) {
                StyleSelector.Popup.ItemClick += OnStyleSelectorItemClick;
            }
        }
        void UnsubscribeOnStyleSelectorItemClick() {
            if(StyleSelector != null) {
                StyleSelector.Popup.ItemClick -= OnStyleSelectorItemClick;
            }
        }
        void OnStyleSelectorItemClick(object sender, DXMenuItemEventArgs e) {
            // The item's Tag, for example "Auto" for Default, becomes the stored skin name; the
            // service comes from the edited component or, if there is none, from this form.
            RegistryDesignerSkinHelper.SelectedDesignerSkinName = e.Item.Tag as string;
            var lookAndFeelService = this.GetService<ILookAndFeelService>(editingComponentCore ?? this, null);
            if(lookAndFeelService != null) {
                lookAndFeelService.UpdateRootLookAndFeel();
            }
            ReopenForm();
        }
        protected virtual void UpdateStyleSelector() {
            if(FormPainter is DesignTimeEditorFormBorderPainter) {
                (FormPainter as DesignTimeEditorFormBorderPainter).UpdateCaptionButtons();
            }
            InitStyles();
        }
        protected void InitStyles() {
            if(StyleSelector == null) return;
            var selectedStyle = GetSelectedStyleName();
            StyleSelector.Popup.Items.Clear();
            // The items are rebuilt on every call; the item whose Tag equals the stored name is
            // checked, and "Auto" is used when nothing is stored, so a stored name matching no Tag
            // leaves every item unchecked.
            StyleSelector.Popup.Items.Add(new DXMenuCheckItem("Default") { Tag = "Auto" }); 
            StyleSelector.Popup.Items.Add(new DXMenuCheckItem("Visual Studio Blue") { Tag = (string)SkinSvgPalette.Bezier.VS2019Blue, BeginGroup = true }); 
            StyleSelector.Popup.Items.Add(new DXMenuCheckItem("Visual Studio Light") { Tag = (string)SkinSvgPalette.Bezier.VSLight }); 
            StyleSelector.Popup.Items.Add(new DXMenuCheckItem("Visual Studio Dark") { Tag = (string)SkinSvgPalette.Bezier.VSDark }); 
            StyleSelector.Popup.Items.Add(new DXMenuCheckItem("DevExpress Design") { Tag = (string)SkinSvgPalette.Bezier.Twenty, BeginGroup = true }); 
            var selectedStyleItem = StyleSelector.Popup.Items.FirstOrDefault(x => object.Equals(x.Tag, selectedStyle)) as DXMenuCheckItem;
            if(selectedStyleItem != null) {
                selectedStyleItem.Checked = true;
            }
        }
        string GetSelectedStyleName() {
            string selectedStyleName;
            if(!RegistryDesignerSkinHelper.TryGetDesignerSkinName(out selectedStyleName))
                return "Auto";
            return selectedStyleName;
        }

        public virtual void InitEditingObject(object editingObject) {
            // When called before the form loads and SetStyle succeeds, OnLoad keeps this object's
            // look-and-feel instead of resolving one from the form itself.
            this.editingComponentCore = editingObject;
            InitLookAndFeel(editingObject);
        }

        public virtual void InitLookAndFeel(object targetObject, IServiceProvider serviceProvider = null) {
            // Outside design mode the default look-and-feel is used and the flag is not set, so
            // each load repeats this call.
            if(!DesignTimeTools.IsDesignMode) {
                LookAndFeel.UseDefaultLookAndFeel = true;
                return;
            }
            string skinName;
            if(!RegistryDesignerSkinHelper.TryGetDesignerSkinName(out skinName))
                skinName = DefaultDesignerSkinPaletteName;
            // Cleared first so the flag reflects only this attempt.
            lookAndFeelInitialized = false;
            InitLookAndFeelFromEnvironment(targetObject, serviceProvider, skinName);
        }

        protected virtual void InitLookAndFeelFromEnvironment(object targetObject, IServiceProvider serviceProvider, string defaultSkinName) {
            var lookAndFeelService = this.GetService<ILookAndFeelService>(targetObject, serviceProvider);
            if (LookAndFeel.SetStyle(lookAndFeelService, defaultSkinName)) {
                lookAndFeelInitialized = true;
            }
        }

        TService GetService<TService>(object targetObject, IServiceProvider serviceProvider) where TService : class {
            // An IComponent target always uses its Site, ignoring serviceProvider even when Site
            // is null; for example, an unsited component skips the given provider and falls back
            // to the form's own GetService.
            IServiceProvider siteProvider = (targetObject is IComponent) ? (targetObject as IComponent).Site : serviceProvider;
            TService result = (siteProvider != null) ? siteProvider.GetService(typeof(TService)) as TService : null;
            return result ?? GetService(typeof(TService)) as TService;
        }

        protected virtual PropertyStore CreatePropertyStore() {
            if(string.IsNullOrEmpty(RegistryStorePath)) return null;
            return new PropertyStore(RegistryStorePath);
        }
        internal Point GetClientRectOffset() {
            return (FormPainter as DesignTimeEditorFormBorderPainter).GetClientRectOffset();
        }
        protected virtual void StoreProperties() {
        }
        protected virtual void RestoreProperties() {
        }

        protected override void OnLoad(EventArgs e) {
            // Resolves the style from the form itself when no earlier InitLookAndFeel call
            // succeeded; product info is prepared before base.OnLoad raises Load.
            if(!lookAndFeelInitialized) {
                InitLookAndFeel(this);
            }
            UpdateProductInfo();
            base.OnLoad(e);
        }
        protected override void OnVisibleChanged(EventArgs e) {
            if(!Visible) {
                // Hiding clears the flag, so the next load resolves the style again.
                lookAndFeelInitialized = false;
            }
            base.OnVisibleChanged(e);
        }
        
        protected virtual ProductInfo QueryProductInfo(object editingObject = null) {
            editingObject = editingObject ?? editingComponentCore;
            if(editingObject == null) return null;
            Type objectType = editingObject.GetType();
            byte[] tokens = objectType.Assembly.GetName().GetPublicKeyToken();
            StringBuilder tokenString = new StringBuilder();
            // Two lowercase hex digits per byte, so bytes 0x0A and 0xFF give "0aff".
            for(int i = 0; i < tokens.Length; i++) {
                tokenString.AppendFormat("{0:x2}", tokens[i]);
            }
            string productName = "XtraEditors";
            Type productType = GetType();
            if(tokenString.ToString() == "b88d1754d700e49a") {
                // On a matching token the name is the last dot segment of the product attribute,
                // so "A.B.Grid" gives "Grid"; a missing attribute falls back to the type name, and
                // the edited type replaces this form's type.
                productName = objectType.Assembly.GetCustomAttribute<AssemblyProductAttribute>()?.Product?.Split('.')?.LastOrDefault();
                if(productName == null) productName = objectType.Name;
                productType = objectType;
            }
            return new ProductInfo(productName, productType, ProductKind.DXperience, ProductInfoStage.Registered);
        }
        protected virtual void UpdateProductLabelImage() {
            // Without a painter image the label stays text-only; otherwise the image sits left of
            // the text with a 10-pixel gap.
            if(LicenseImage == null) return;
            productLabel.Appearance.Image = LicenseImage;
            productLabel.ImageAlignToText = ImageAlignToText.LeftCenter;
            productLabel.IndentBetweenImageAndText = 10;
        }
        protected virtual void OnCloseButtonClick(object sender, EventArgs e) {
            Close();
        }
        protected override void WndProc(ref Message msg) {
            // A non-client left press while the style button is hot opens its popup, and the
            // message still reaches base handling.
            if(msg.Msg == NativeMethods.WM_NCLBUTTONDOWN && StyleSelector != null && StyleSelector.State == ObjectState.Hot) {
                StyleSelector.ShowPopup();
            }

            base.WndProc(ref msg);
        }

        private void UpdateProductInfo() {
            if(!DesignTimeTools.IsDesignMode) {
                productLabel.Visible = false;
                return;
            }
            // Queried only while null; with no editing object QueryProductInfo returns null, so
            // the next load tries again.
            if(ProductInfo == null) {
                ProductInfo = QueryProductInfo();
            }
            UpdateProductLabelImage();
        }
    }
}
