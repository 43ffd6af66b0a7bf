#if DX_STANDIN
// DX_STANDIN: the vendor's HTML renderer is not had; the control keeps its template and shows the template's text.
namespace DevExpress.XtraEditors {
    public class HtmlContentControl : System.Windows.Forms.Panel, System.ComponentModel.ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }
        public HtmlContentControl() { Appearance = new DevExpress.Utils.AppearanceObject(); HtmlTemplate = new DevExpress.Utils.Html.HtmlTemplate(); AutoScroll = true; }
        public DevExpress.Utils.AppearanceObject Appearance { get; private set; }
        public DevExpress.Utils.Html.HtmlTemplate HtmlTemplate { get; private set; }
        public object HtmlImages { get; set; }
        /// <summary>The object whose fields the template shows (kept; a change repaints).</summary>
        public object DataContext { get { return dataContext; } set { dataContext = value; Invalidate(); } }
        object dataContext;
        public DevExpress.Utils.DefaultBoolean UseDirectXPaint { get; set; }
        public bool AllowContentSelection { get; set; }
        /// <summary>Text selection is the renderer's part: nothing is selected.</summary>
        public string SelectedText { get { return ""; } }
        public event System.EventHandler SelectedTextChanged;
        /// <summary>The size the template's text needs at the control's width.</summary>
        public System.Drawing.Size GetContentSize() {
            string text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(HtmlTemplate.Template ?? "", "<[^>]+>", " "));
            var size = System.Windows.Forms.TextRenderer.MeasureText(text, Font, new System.Drawing.Size(System.Math.Max(1, ClientSize.Width), 0), System.Windows.Forms.TextFormatFlags.WordBreak);
            return new System.Drawing.Size(Width, size.Height + Padding.Vertical);
        }
        /// <summary>A click raises ElementMouseClick with the template's root element (the stand-in knows no nested elements).</summary>
        public event System.EventHandler<DevExpress.Utils.Html.DxHtmlElementMouseEventArgs> ElementMouseClick;
        protected override void OnMouseClick(System.Windows.Forms.MouseEventArgs e) { base.OnMouseClick(e); ElementMouseClick?.Invoke(this, new DevExpress.Utils.Html.DxHtmlElementMouseEventArgs(new DevExpress.Utils.Html.DxHtmlElementBase(""))); }
        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e) {
            base.OnPaint(e);
            string text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(HtmlTemplate.Template ?? "", "<[^>]+>", " "));
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, ForeColor, System.Windows.Forms.TextFormatFlags.WordBreak);
        }
    }
}
#else
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Linq.Expressions;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Html.ViewInfo;
using DevExpress.Utils.MVVM;
using DevExpress.Utils.Text;
using DevExpress.XtraGrid;
using DevExpress.XtraEditors.Container;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Helpers;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors {
    [
    DXToolboxItem(true),
    Description("Renders a UI from an HTML-CSS template. Can show data from a bound data context (a business object or data source item)."),
    Designer("DevExpress.XtraEditors.Design.HtmlContentControlDesigner, DevExpress.XtraEditors.v24.1.Design"),
    SmartTagSupport(typeof(ControlBoundsProvider), SmartTagSupportAttribute.SmartTagCreationMode.Auto),
    ToolboxTabName("DX.24.1: Navigation & Layout"),
    ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "HtmlContentControl.bmp"),
    ]
    public class HtmlContentControl : EditorContainer, IHtmlContentControl, IDxHtmlClient, ISupportLookAndFeel, IHtmlContentControlInternal, IDxHtmlControlHost, IHtmlContentControlScrollBarOwner, ISupportDxHtmlContent, DevExpress.XtraEditors.Internal.ITouchScrollBarOwner, IDxHtmlDesignerDataProvider, IStyleExceptionProvider, IToolTipControlClient, IDxHtmlRepositoryOwner, ISupportDxHtmlSelection, DevExpress.Utils.MVVM.ISupportCommandBindingForElements<string> {
        private BaseAccessible dxAccessible;
        private readonly ContentPresenterData dataCore;
        private DxHtmlContext contextCore;
        private TextSelectionSkinColorsProvider selectionSkinColorsProvider;
        private bool isDisposing = false;
        private bool autoScrollCore;
        private IComponentChangeService componentChangeService = null;
        /// <summary>
        /// The default width and height, in pixels, for a new control.
        /// </summary>
        private readonly int defaultSize = 150; 
        private object dataContextCore;
        private DefaultBoolean useDirectXPaint;
        private bool handleFocus = true; 
        private bool allowFocus = true;
        private DefaultBoolean allowContentSelection = DefaultBoolean.Default;
        private AppearanceDefault defaultAppearance = new AppearanceDefault();
        private readonly HtmlContentCustomDisplayTextEventArgs displayTextArgs = new HtmlContentCustomDisplayTextEventArgs();
        private readonly HtmlContentCustomFieldValueEventArgs valueArgs = new HtmlContentCustomFieldValueEventArgs();
        private Dictionary<Control, DxHtmlControlWrapper> htmlControlWrappers = new Dictionary<Control, DxHtmlControlWrapper>();
        private string activeEditorField = string.Empty;

        public HtmlContentControl() {
            SetStyle(
                ControlStyles.AllPaintingInWmPaint |
                ControlStyles.Selectable |
                ControlStyles.OptimizedDoubleBuffer, true);
            useDirectXPaint = DefaultBoolean.Default;
            Appearance = CreateAppearance();
            Appearance.Changed += OnAppearanceChanged;
            dataCore = CreateData();
            dataCore.DataSourceChanged += OnDataSourceChanged;
            contextCore = CreateHtmlContext();
            Painter = CreatePainter();
            this.ViewInfo = CreateViewInfo();
            Handler = CreateHandler();
            ScrollInfo = CreateScrollInfo();
            HtmlTemplate = CreateHtmlTemplate();
            HtmlTemplate.PropertyChanged += OnHtmlTemplateChanged;
            selectionSkinColorsProvider = CreateSelectionSkinColorsProvider();
            autoScrollCore = true;
        }

        /// <summary>
        /// isDisposing guards against running OnDisposing twice and also stops later element state
        /// updates and look-and-feel work.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && !isDisposing) {
                isDisposing = true;
                OnDisposing();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Unhooks the data and appearance events before releasing them, so that tearing them down
        /// does not trigger a relayout on a control that is being disposed.
        /// </summary>
        protected virtual void OnDisposing() {
            dataCore.DataSourceChanged -= OnDataSourceChanged;
            dataCore.ReleaseData();
            this.ViewInfo?.Release();
            Appearance.Changed -= OnAppearanceChanged;
            Appearance.Dispose();
        }

        protected override void OnLookAndFeelChanged(LookAndFeelChangedEventArgs args) {
            base.OnLookAndFeelChanged(args);
            selectionSkinColorsProvider.Reset();
            if(ScrollInfo != null) 
                ScrollInfo.UpdateMode();
        }

        [DXCategory("Layout"),
          Description("Gets or sets whether the HtmlContentControl, which is a container of child controls, enables a user to scroll to any child control placed outside the container’s visible boundaries."),
          DefaultValue(true)]
        public bool AutoScroll {
            get { return autoScrollCore; }
            set {
                if(autoScrollCore == value) return;
                autoScrollCore = value;
                LayoutChanged();
            }
        }

        [DXCategory("Behavior"),
        Description("Gets or sets whether the HtmlContentControl can be focused."),
        DefaultValue(true)]
        public virtual bool AllowFocus {
            get { return allowFocus; }
            set {
                if(AllowFocus == value) return;
                allowFocus = value;
                SetStyle(ControlStyles.UserMouse, AllowFocus);
                SetStyle(ControlStyles.Selectable, AllowFocus);
            }
        }

        [DXCategory("Behavior"),
        Description("Gets or sets whether users can select the contents of HTML tags."),
        DefaultValue(DefaultBoolean.Default)]
        public DefaultBoolean AllowContentSelection {
            get { return allowContentSelection; }
            set {
                if(allowContentSelection == value) return;
                allowContentSelection = value;
                LayoutChanged();
            }
        }
        /// <summary>
        /// Selection is on only when explicitly True. Default counts as off.
        /// </summary>
        bool QueryAllowContentSelection() {
            return allowContentSelection == DefaultBoolean.True;
        }

        [Description("Returns the text contents of all currently selected HTML elements. See this property for more information: AllowContentSelection."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string SelectedText { get { return GetSelectedText(); } }

        [
        Category("Events"),
        Description("Occurs when the control is redrawn. Allows you to paint the control when any rendering engine (DirectX or GDI+) is applied.")
        ]
        public event PaintExEventHandler PaintEx {
            add { Events.AddHandler(paintExEventKey, value); }
            remove { Events.RemoveHandler(paintExEventKey, value); }
        }
        void RaisePaintEx(GraphicsCache cache, PaintEventArgs e) {
            PaintExEventHandler handler = (PaintExEventHandler)Events[paintExEventKey];
            if(handler != null) handler(this, new PaintExEventArgs(cache, e));
        }
        #region Editing Events
        [Description("Allows you to specify custom display text for bound field values.")]
        [DXCategory("Events")]
        public event HtmlContentCustomDisplayTextEventHandler CustomDisplayText {
            add { Events.AddHandler(customDisplayText, value); }
            remove { Events.RemoveHandler(customDisplayText, value); }
        }
        void RaiseHtmlContentCustomDisplayText(HtmlContentCustomDisplayTextEventArgs args) {
            var handler = (HtmlContentCustomDisplayTextEventHandler)Events[customDisplayText];
            if(handler != null) handler(this, args);
        }
        [Description("Allows you to supply data to custom data fields.")]
        [DXCategory("Events")]
        public event HtmlContentCustomFieldValueEventHandler CustomFieldValue {
            add { Events.AddHandler(customFieldValue, value); }
            remove { Events.RemoveHandler(customFieldValue, value); }
        }
        void RaiseHtmlContentCustomFieldValue(HtmlContentCustomFieldValueEventArgs args) {
            var handler = (HtmlContentCustomFieldValueEventHandler)Events[customFieldValue];
            if(handler != null) handler(this, args);
        }
        [Description("Occurs when a user clicks any HTML element.")]
        [DXCategory("Events")]
        public event DxHtmlElementMouseEventHandler ElementMouseClick {
            add { Events.AddHandler(elementMouseClick, value); }
            remove { Events.RemoveHandler(elementMouseClick, value); }
        }
        #endregion
        #region Mouse Events
        protected internal void RaiseElementMouseClick(DxHtmlElementMouseEventArgs args) {
            DxHtmlElementMouseEventHandler handler = (DxHtmlElementMouseEventHandler)Events[elementMouseClick];
            if(handler != null) handler(this, args);
        }
        [Description("Occurs when a mouse button is pressed over an HTML element.")]
        [DXCategory("Events")]
        public event DxHtmlElementMouseEventHandler ElementMouseDown {
            add { Events.AddHandler(elementMouseDown, value); }
            remove { Events.RemoveHandler(elementMouseDown, value); }
        }
        protected internal void RaiseElementMouseDown(DxHtmlElementMouseEventArgs args) {
            DxHtmlElementMouseEventHandler handler = (DxHtmlElementMouseEventHandler)Events[elementMouseDown];
            if(handler != null) handler(this, args);
        }
        [Description("Occurs when a mouse button pressed over an HTML element is released.")]
        [DXCategory("Events")]
        public event DxHtmlElementMouseEventHandler ElementMouseUp {
            add { Events.AddHandler(elementMouseUp, value); }
            remove { Events.RemoveHandler(elementMouseUp, value); }
        }
        protected internal void RaiseElementMouseUp(DxHtmlElementMouseEventArgs args) {
            DxHtmlElementMouseEventHandler handler = (DxHtmlElementMouseEventHandler)Events[elementMouseUp];
            if(handler != null) handler(this, args);
        }
        [Description("Occurs when a mouse pointer moves while over an HTML element.")]
        [DXCategory("Events")]
        public event DxHtmlElementMouseEventHandler ElementMouseMove {
            add { Events.AddHandler(elementMouseMove, value); }
            remove { Events.RemoveHandler(elementMouseMove, value); }
        }
        protected internal void RaiseElementMouseMove(DxHtmlElementMouseEventArgs args) {
            DxHtmlElementMouseEventHandler handler = (DxHtmlElementMouseEventHandler)Events[elementMouseMove];
            if(handler != null) handler(this, args);
        }
        [Description("Occurs when a mouse pointer enters the bounds of an HTML element.")]
        [DXCategory("Events")]
        public event DxHtmlElementMouseEventHandler ElementMouseOver {
            add { Events.AddHandler(elementMouseOver, value); }
            remove { Events.RemoveHandler(elementMouseOver, value); }
        }
        protected internal void RaiseElementMouseOver(DxHtmlElementMouseEventArgs args) {
            DxHtmlElementMouseEventHandler handler = (DxHtmlElementMouseEventHandler)Events[elementMouseOver];
            if(handler != null) handler(this, args);
        }
        [Description("Occurs when a mouse pointer leaves the bounds of an HTML element.")]
        [DXCategory("Events")]
        public event DxHtmlElementMouseEventHandler ElementMouseOut {
            add { Events.AddHandler(elementMouseOut, value); }
            remove { Events.RemoveHandler(elementMouseOut, value); }
        }
        protected internal void RaiseElementMouseOut(DxHtmlElementMouseEventArgs args) {
            DxHtmlElementMouseEventHandler handler = (DxHtmlElementMouseEventHandler)Events[elementMouseOut];
            if(handler != null) handler(this, args);
        }
        #endregion
        [Description("Occurs when the SelectedText property value changes. See this property for more information: AllowContentSelection."), DXCategory("Events")]
        public event EventHandler SelectedTextChanged {
            add { Events.AddHandler(selectedTextChanged, value); }
            remove { Events.RemoveHandler(selectedTextChanged, value); }
        }
        protected internal void RaiseSelectedTextChanged() {
            var handler = (EventHandler)Events[selectedTextChanged];
            if(handler != null) handler(this, EventArgs.Empty);
        }
        #region Editing Events
        [Description("Fires when a user changes the active editor’s value — types or deletes a character, chooses a value from the dropdown list, etc. The event does not fire when you change the value in code."), DXCategory("Editor")]
        public event HtmlContentEditorValueChangedEventHandler EditorValueChanging {
            add { Events.AddHandler(editorValueChanging, value); }
            remove { Events.RemoveHandler(editorValueChanging, value); }
        }
        protected void RaiseEditorValueChanging(string fieldName, object value) {
            var handler = Events[editorValueChanging] as HtmlContentEditorValueChangedEventHandler;
            if(handler != null) {
                handler(this, new HtmlContentEditorValueChangedEventArgs(fieldName, value));
            }
        }
        [Description("Fires immediately after the active in-place editor’s value is changed. This member is only in effect for in-place editors (Repository Items) added to the UI using the ‘input’ tag."), DXCategory("Editor")]
        public event HtmlContentEditorValueChangedEventHandler EditorValueChanged {
            add { Events.AddHandler(editorValueChanged, value); }
            remove { Events.RemoveHandler(editorValueChanged, value); }
        }
        [Description("Allows you to assign custom in-place editors (Repository Items) to individual <input> tags. The event is not in effect for <input> tags used to embed external controls."), DXCategory("Editor")]
        public event CustomEditorEventHandler CustomEditor {
            add { Events.AddHandler(customEditor, value); }
            remove { Events.RemoveHandler(customEditor, value); }
        }
        /// <summary>
        /// Returns null when no handler is attached, which means the default item should be kept.
        /// </summary>
        protected internal RepositoryItem RaiseCustomEditor(string fieldName, RepositoryItem rItem) {
            var handler = Events[customEditor] as CustomEditorEventHandler;
            if(handler != null) {
                CustomEditorEventArgs e = new CustomEditorEventArgs(fieldName, rItem);
                handler(this, e);
                return e.RepositoryItem;
            }
            return null;
        }
        [Description("Allows you to specify custom in-place editors (Repository Items) for individual <input> tags in edit mode. The event is not in effect for <input> tags used to embed external controls."), DXCategory("Editor")]
        public event CustomEditorEventHandler CustomEditorForEditing {
            add { Events.AddHandler(customEditorForEditing, value); }
            remove { Events.RemoveHandler(customEditorForEditing, value); }
        }
        protected internal RepositoryItem RaiseCustomEditorForEditing(string fieldName, RepositoryItem rItem) {
            var handler = Events[customEditorForEditing] as CustomEditorEventHandler;
            if(handler != null) {
                CustomEditorEventArgs e = new CustomEditorEventArgs(fieldName, rItem);
                handler(this, e);
                return e.RepositoryItem;
            }
            return null;
        }
        protected void RaiseEditorValueChanged(string fieldName, object value) {
            var handler = Events[editorValueChanged] as HtmlContentEditorValueChangedEventHandler;
            if(handler != null) {
                handler(this, new HtmlContentEditorValueChangedEventArgs(fieldName, value));
            }
        }
        [Description("Fires when a user edits the active in-place editor’s value and attempts to move focus away from (close) the editor. The ValidatingEditor event is only in effect for in-place editors (Repository Items) added to the UI using the ‘input’ tag."), DXCategory("Editor")]
        public event BaseContainerValidateEditorEventHandler ValidatingEditor {
            add { Events.AddHandler(validatingEditor, value); }
            remove { Events.RemoveHandler(validatingEditor, value); }
        }
        protected internal void RaiseValidatingEditor(BaseContainerValidateEditorEventArgs e) {
            BaseContainerValidateEditorEventHandler handler = (BaseContainerValidateEditorEventHandler)Events[validatingEditor];
            if(handler != null) handler(this, e);
        }
        [Description("Fires when an in-place editor is about to be activated (created). The ShowingEditor event is only in effect for in-place editors (Repository Items) added to the UI using the ‘input’ tag."), DXCategory("Editor")]
        public event HtmlContentEditorShowingEventHandler ShowingEditor {
            add { Events.AddHandler(showingEditor, value); }
            remove { Events.RemoveHandler(showingEditor, value); }
        }
        /// <summary>
        /// With no handler attached, the editor is always allowed.
        /// </summary>
        protected internal bool RaiseShowingEditor(string fieldName) {
            var handler = (HtmlContentEditorShowingEventHandler)Events[showingEditor];
            if(handler != null) {
                HtmlContentEditorShowingEventArgs e = new HtmlContentEditorShowingEventArgs(fieldName, false);
                handler(this, e);
                return !e.Cancel;
            }
            return true;
        }
        [Description("Fires after an in-place editor is activated. The ShownEditor event is only in effect for in-place editors (Repository Items) added to the UI using the ‘input’ tag."), DXCategory("Editor")]
        public event EventHandler ShownEditor {
            add { Events.AddHandler(shownEditor, value); }
            remove { Events.RemoveHandler(shownEditor, value); }
        }
        protected internal void RaiseShownEditor() {
            var handler = (EventHandler)Events[shownEditor];
            if(handler != null) handler(this, EventArgs.Empty);
        }
        [Description("Fires immediately after an in-place editor is closed (it loses focus).  The HiddenEditor event is only in effect for in-place editors (Repository Items) added to the UI using the ‘input’ tag."), DXCategory("Editor")]
        public event EventHandler HiddenEditor {
            add { Events.AddHandler(hiddenEditor, value); }
            remove { Events.RemoveHandler(hiddenEditor, value); }
        }
        protected internal void RaiseHiddenEditor() {
            var handler = (EventHandler)Events[hiddenEditor];
            if(handler != null) handler(this, EventArgs.Empty);
        }
        #endregion
        [
        Category("Appearance"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        Description("Contains the control’s appearance settings.")
        ]
        public AppearanceObject Appearance { get; private set; }
        protected bool ShouldSerializeAppearance() { return Appearance.ShouldSerialize(); }
        protected void ResetAppearance() {
            Appearance.Reset();
        }

        /// <summary>
        /// Gets the control’s HTML-CSS template.
        /// </summary>
        [DXCategory("Layout")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Description("Gets the control’s HTML-CSS template.")]
        [Editor("DevExpress.XtraEditors.Design.HtmlContentControlEditor, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor))]
        public HtmlTemplate HtmlTemplate { get; private set; }
        /// <summary>
        /// Gets or sets the source of images to display using <img> tags.
        /// </summary>
        [DXCategory("Appearance")]
        [DefaultValue(null)]
        [TypeConverter(typeof(ImageCollectionImagesConverter))]
        [Description("Gets or sets the source of images to display using <img> tags.")]
        public object HtmlImages { get; set; }

        protected internal IComponentChangeService ComponentChangeService {
            get {
                if(componentChangeService == null)
                    componentChangeService = GetIComponentChangeService();
                return componentChangeService;
            }
        }
        protected internal void FireChanging() {
            if(ComponentChangeService == null)
                return;
            ComponentChangeService.OnComponentChanging(this, null);
        }
        protected internal void FireChanged() {
            if(ComponentChangeService == null)
                return;
            ComponentChangeService.OnComponentChanged(this, null, null, null);
        }
        IComponentChangeService GetIComponentChangeService() {
            if(Site == null)
                return null;
            return Site.GetService(typeof(IComponentChangeService)) as IComponentChangeService;
        }
        protected virtual void OnAppearanceChanged(object sender, EventArgs e) {
            ClearHtmlElement();
            LayoutChanged();
        }
        /// <summary>
        /// Besides rebuilding and repainting, a template change is reported to the designer's
        /// change service, so that the designer serializes it. The accessible tree is also rebuilt,
        /// because the elements have changed.
        /// </summary>
        void OnHtmlTemplateChanged(object sender, PropertyChangedEventArgs e) {
            ClearHtmlElement();
            LayoutChanged();
            FireChanging();
            FireChanged();
            UpdateAccessibilityObject();
        }
        /// <summary>
        /// Drops the built element tree so that it is rebuilt on the next layout. Outside design
        /// mode the child controls are parked off-screen until the template places them again.
        /// </summary>
        void ClearHtmlElement() {
            this.ViewInfo.ClearHtmlElement();
            if(IsDesignMode) return;
            PatchControls();
        }
        /// <summary>
        /// Docking and anchoring are removed so that WinForms layout does not move the children.
        /// Then each child is moved far outside the visible area, so controls the template no
        /// longer places stay hidden.
        /// </summary>
        void PatchControls() {
            for(int i = 0; i < Controls.Count; i++) {
                Control ctrl = Controls[i];
                ctrl.Dock = DockStyle.None;
                ctrl.Anchor = AnchorStyles.Top | AnchorStyles.Left;
                ctrl.Location = new Point(-10000, -10000);
            }
        }
        /// <summary>
        /// Gets or sets the control’s data context (a business object or data source item).
        /// </summary>
        [Description("Gets or sets the control’s data context (a business object or data source item)."), DXCategory("Data"), DefaultValue(null)]
        [AttributeProvider(typeof(IListSource))]
        public object DataContext {
            // Every assignment is forwarded to the data, even when it is the same object, so
            // assigning it again rebinds.
            get { return dataContextCore; }
            set {
                dataContextCore = value;
                Data.DataSource = dataContextCore;
            }
        }
        void OnDataSourceChanged(object sender, EventArgs e) {
            InvalidateCore(DxHtmlLayoutChangeActions.DataContextChanged);
        }

        /// <summary>
        /// Gets or sets whether the DirectX Hardware Acceleration is enabled for the HtmlContentControl.
        /// </summary>
        [DefaultValue(DefaultBoolean.Default)]
        [DXCategory("Appearance")]
        [Description("Gets or sets whether the DirectX Hardware Acceleration is enabled for the HtmlContentControl.")]
        public DefaultBoolean UseDirectXPaint {
            get { return useDirectXPaint; }
            set {
                if(useDirectXPaint == value) return;
                useDirectXPaint = value;
                OnUseDirectXPaintChanged();
            }
        }
        /// <summary>
        /// Does nothing until the handle exists. Turning DirectX off tears down an active provider
        /// and recreates the handle, because a surface that was bound to the window cannot be
        /// reused for GDI+ painting.
        /// </summary>
        void OnUseDirectXPaintChanged() {
            if(!IsHandleCreated) return;
            if(!GetUseDirectXPaint()) {
                if(DirectXProvider.Enabled) {
                    DestroyDirectXProvider();
                    RecreateHandle();
                }
            }
            else InitializeDirectXProvider();
            Invalidate();
        }
        /// <summary>
        /// A DirectX form always forces DirectX. Otherwise Default follows the global provider
        /// setting, and True or False apply as set.
        /// </summary>
        protected override bool GetUseDirectXPaint() {
            if(DirectXProvider.IsInDirectXForm(this)) return true;
            if(UseDirectXPaint == DefaultBoolean.Default)
                return DirectXProvider.UseDirectXPaint == DefaultBoolean.True;
            return UseDirectXPaint == DefaultBoolean.True;
        }
        protected override void SetUseDirectXPaint(DefaultBoolean value) {
            UseDirectXPaint = value;
        }
        protected override void OnDirectXPaintDisabled() {
            ClearHtmlElement();
        }
        /// <summary>
        /// Once DirectX is really enabled, the element tree is rebuilt so that it is laid out for
        /// the new renderer.
        /// </summary>
        protected override void InitializeDirectXProvider() {
            base.InitializeDirectXProvider();
            if(DirectXProvider.Enabled)
                ClearHtmlElement();
        }
   
        /// <summary>
        /// Ignored for an empty id and once disposal has started, because the view info may have
        /// been released by then.
        /// </summary>
        void SetEnabledState(string elementID, bool isEnabled) {
            if(!string.IsNullOrEmpty(elementID) && !isDisposing) {
                this.ViewInfo.SetEnabledState(elementID, isEnabled);
            }
        }
        protected ContentPresenterData Data { get { return dataCore; } }
        /// <summary>
        /// Repaints synchronously, so layout is recalculated before this returns. Does nothing
        /// before the handle exists.
        /// </summary>
        void LayoutChanged() {
            if(!IsHandleCreated) return;
            Invalidate();
            Update();
        }

        /// <summary>
        /// The selection colors are reset even while disposing, but the relayout is skipped then.
        /// </summary>
        protected override void OnLookAndFeelChanged(object sender, EventArgs e) {
            base.OnLookAndFeelChanged(sender, e);
            selectionSkinColorsProvider.Reset();
            if(isDisposing)
                return;
            ViewInfo.SetDirty();
            Invalidate();
        }
        protected override void OnEnabledChanged(EventArgs e) {
            base.OnEnabledChanged(e);
            ViewInfo.SetDirty();
            LayoutChanged();
        }
        /// <summary>
        /// Empty string, never null, when there is no element or no selection.
        /// </summary>
        string GetSelectedText() {
            return Selection?.Text ?? string.Empty;
        }
        internal DxHtmlSelection Selection {
            get {
                if(ViewInfo != null && ViewInfo.Element != null)
                    return ViewInfo.Element.Selection;
                return null;
            }
        }
        protected HtmlContentControlHandler Handler { get; set; }
        protected HtmlContentControlPainter Painter { get; set; }
        protected HtmlContentControlViewInfo ViewInfo { get; set; }
        HtmlContentControlScrollInfo ScrollInfo { get; set; }

        protected virtual AppearanceObject CreateAppearance() {
            return new AppearanceObject();
        }

        protected virtual ContentPresenterData CreateData() {
            return new ContentPresenterData(this);
        }

        protected virtual HtmlContentControlPainter CreatePainter() {
            return new HtmlContentControlPainter();
        }
        protected virtual HtmlContentControlHandler CreateHandler() {
            return new HtmlContentControlHandler(this);
        }
        protected virtual DxHtmlContext CreateHtmlContext() {
            return new ContentControlHtmlContext(this);
        }
        protected virtual HtmlContentControlViewInfo CreateViewInfo() {
            return new HtmlContentControlViewInfo(this);
        }
        protected virtual HtmlContentControlScrollInfo CreateScrollInfo() {
            return new HtmlContentControlScrollInfo(this);
        }
        protected virtual HtmlTemplate CreateHtmlTemplate() {
            return new HtmlTemplate();
        }

        TextSelectionSkinColorsProvider CreateSelectionSkinColorsProvider() {
            return new TextSelectionSkinColorsProvider(LookAndFeel);
        }
        protected internal DirectXProvider DirectXProvider { get { return GetDirectXProvider(); } }
        protected internal bool EnableDirectXPaint { get { return DirectXProvider.Enabled; } }
        /// <summary>
        /// Under DirectX only the GDI+ surface is cleared with BackColor, and the base background
        /// painting is skipped.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs pevent) {
            if(!DirectXProvider.Enabled) {
                base.OnPaintBackground(pevent);
                return;
            }
            pevent.Graphics.Clear(BackColor);
        }
        /// <summary>
        /// Decides which control takes keyboard focus for an element. An input element that wraps a
        /// child control focuses that child. An input element without a wrapper changes nothing.
        /// Any other element focuses this control, but only when focus is allowed or editing is
        /// enabled on it.
        /// </summary>
        internal void CheckFocusControl(DxHtmlElement element) {
            var enabledEditing = (element.DynamicState & DxHtmlElementState.EnabledEditing) != 0;
            var showFocus = AllowFocus || enabledEditing;
            Control ctrl = showFocus ? this : null;
            if(element is DxHtmlInputElement) {
                DxHtmlControlWrapper wrapper = ((DxHtmlInputElement)element).InputControl as DxHtmlControlWrapper;
                if(wrapper == null) return;
                ctrl = wrapper.Control;
            }
            // handleFocus is switched off around Focus() so that the GotFocus and LostFocus
            // overrides, and the wrapped controls' GotFocus handler, do not feed the focus change
            // back into the view info while we are the ones moving focus.
            handleFocus = false;
            if(ctrl != null && !ctrl.Focused) {
                ctrl.Focus();
            }
            handleFocus = true;
        }
        public void FocusElement(DxHtmlElement element, bool focused = true) {
            element.Focus(focused);
        }
        public void FocusElement(string elementId, bool focused = true) {
            FocusElement(FindElementById(elementId), focused);
        }
        
        #region IHtmlClient implementation
        public override void Refresh() {
            base.Refresh();
            InvalidateCore(DxHtmlLayoutChangeActions.VisualStructureChanged);
        }
        public virtual void ForceInitialize() {
            OnLoad();
        }

        public void RefreshDataContext() {
            ClearHtmlElement();
            LayoutChanged();
        }

        /// <summary>
        /// Writes to the data and raises EditorValueChanged, as if the user had edited the field.
        /// SetValue writes without raising anything.
        /// </summary>
        public void SetFieldValue(string fieldName, object value) {
            SetValue(fieldName, value);
            RaiseEditorValueChanged(fieldName, value);
        }
        internal void SetValue(string fieldName, object value) {
            Data.SetRowValue(fieldName, value);
        }
        public object GetFieldValue(string fieldName) {
            return GetValue(fieldName);
        }
        internal object GetValue(string fieldName) {
            return Data.GetRowValue(fieldName);
        }
        #endregion
        /// <summary>
        /// Lays out once on load, so the content size and elements exist before the first paint.
        /// </summary>
        protected override void OnLoaded() {
            base.OnLoaded();
            OnLoad();
        }
        void OnLoad() {
            this.ViewInfo.Calc(ClientRectangle);
        }
        /// <summary>
        /// The GraphicsCache scope brackets both rendering paths, so the cache is released before
        /// EndPaint runs.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e) {
            base.OnPaint(e);
            DevExpress.Utils.Paint.XPaint.Graphics.BeginPaint(e.Graphics);
            using(GraphicsCache cache = new GraphicsCache(e, ScaleDPI)) {
                cache.SetActiveSkinInfo(LookAndFeel);
                if(EnableDirectXPaint)
                    OnDirectXPaint(cache, e);
                else
                    OnPaintCore(cache, e);
            }
            DevExpress.Utils.Paint.XPaint.Graphics.EndPaint(e.Graphics);
        }
        /// <summary>
        /// Layout is recalculated right before drawing with the live cache. PaintEx and Paint are
        /// raised after the clip has been restored, so handlers can draw over the whole update
        /// area.
        /// </summary>
        void OnPaintCore(GraphicsCache cache, PaintEventArgs e) {
            GraphicsClipState clipState = cache.SaveAndSetClip(e.ClipRectangle, false);
            ViewInfo.Calc(cache, ClientRectangle);
            Painter.Draw(cache, ViewInfo);
            cache.RestoreClipRelease(clipState);
            RaisePaintEx(cache, e);
            RaisePaintEvent(this, e);
        }

        protected bool ExceptionThrown { get; set; }
        /// <summary>
        /// Paints through the DirectX provider. Once a paint has failed, every later paint only
        /// draws the error frame and never retries normal drawing, because ExceptionThrown is never
        /// cleared in this class.
        /// </summary>
        void OnDirectXPaint(GraphicsCache cache, PaintEventArgs e) {
            if(ExceptionThrown) {
                PaintError(cache);
                return;
            }
            // Starts as true so that any exception other than a recoverable device loss leaves the
            // flag set when the finally block runs. Each path that ends normally resets it first.
            bool hasException = true;
            try {
                RenderOperationState state = DirectXProvider.BeginDraw(cache);
                // While the provider is still initializing there is nothing to draw yet. This is a
                // normal exit, so it must not count as a failure.
                if(state == RenderOperationState.Initializing) {
                    hasException = false;
                    return; 
                }
                // Transparent is kept only when the appearance asks for it and the control sits in
                // a DirectX form. Otherwise the surface is cleared with BackColor so leftovers
                // from the previous frame do not show through.
                Color bgColor = Appearance.BackColor == Color.Transparent && DirectXProvider.IsInDirectXForm(this) ? Color.Transparent : BackColor;
                cache.Clear(bgColor);
                OnPaintCore(cache, e);
                hasException = false;
            }
            catch(COMException ex) {
                // A device-loss error code is treated as recoverable: the device is recreated and
                // the next paint tries again. Any other COM error is rethrown after the finally
                // block has marked the failure and drawn the error frame.
                if(DirectXProvider.ShouldRecreateDevice(ex.ErrorCode)) {
                    hasException = false;
                    DirectXProvider.RecreateDirectXDevice();
                }
                else throw;
            }
            finally {
                // EndDraw always runs, even after a failure, so that each BeginDraw above stays
                // paired with an EndDraw.
                if(hasException) ExceptionThrown = true;
                if(ExceptionThrown && EnableDirectXPaint)
                    PaintError(cache);
                DirectXProvider.EndDraw();
            }
        }
        /// <summary>
        /// Draws a white rectangle inset by one pixel with an orange border and an X corner to
        /// corner. It uses its own BeginDraw/EndDraw pair and draws nothing while the provider is
        /// still initializing.
        /// </summary>
        void PaintError(GraphicsCache cache) {
            RenderOperationState state = DirectXProvider.BeginDraw(cache);
            if(state == RenderOperationState.Initializing) {
                return;
            }
            Pen pen = cache.GetPen(Color.DarkOrange, 2);
            var rect = ClientRectangle;
            var fillRect = rect;
            // Shifts the origin by one pixel and shrinks the size by one. For a 150x150 client
            // area the fill is at (1,1) with size 149x149, so the 2-pixel border stays inside the
            // client area.
            fillRect.X++;
            fillRect.Y++;
            fillRect.Width--;
            fillRect.Height--;
            cache.FillRectangle(Color.White, fillRect);
            cache.DrawRectangle(pen, new Rectangle(fillRect.X, fillRect.Y, fillRect.Width, fillRect.Height));
            cache.DrawLine(cache.GetPen(Color.DarkOrange, 2), new Point(rect.Left, rect.Top), new Point(rect.Right, rect.Bottom));
            cache.DrawLine(cache.GetPen(Color.DarkOrange, 2), new Point(rect.Left, rect.Bottom), new Point(rect.Right, rect.Top));
            DirectXProvider.EndDraw();
        }
        internal HtmlContentControlContainerHelper DxHtmlContainerHelper { get { return EditorHelper as HtmlContentControlContainerHelper; } }
        protected override EditorContainerHelper CreateHelper() {
            return new HtmlContentControlContainerHelper(this);
        }
        #region Event handling
        /// <summary>
        /// Ignored while handleFocus is false, that is, while focus is being moved on purpose or an
        /// editor is open.
        /// </summary>
        protected override void OnGotFocus(EventArgs e) {
            base.OnGotFocus(e);
            if(!handleFocus) return;
            this.ViewInfo.SetFocused(true);
        }

        protected override void OnLostFocus(EventArgs e) {
            base.OnLostFocus(e);
            if(!handleFocus) return;
            this.ViewInfo.SetFocused(false);
        }
        /// <summary>
        /// The handler relayouts for the new size first, and then the scroll bar updates to the new
        /// extent.
        /// </summary>
        protected override void OnResize(EventArgs e) {
            base.OnResize(e);
            Handler.OnResize();
            ScrollInfo?.NotifyScrollBar(ScrollNotifyAction.Update);
        }
        /// <summary>
        /// Tab and Shift+Tab are always consumed here and handed to the handler, which moves focus
        /// between elements instead of leaving the control.
        /// </summary>
        protected override bool ProcessDialogKey(Keys keyData) {
            if(keyData == Keys.Tab || keyData == (Keys.Tab | Keys.Shift)) {
                Handler.OnDialogKeyDown(new KeyEventArgs(keyData));
                return true;
            }
            return base.ProcessDialogKey(keyData);
        }
        /// <summary>
        /// While an in-place editor is active, keys belong to the editor and are not passed to the
        /// HTML handler.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e) {
            if(ActiveEditor == null) {
                Handler.OnKeyDown(e, false);
            }
            base.OnKeyDown(e);
        }
        protected override void OnKeyUp(KeyEventArgs e) {
            if(ActiveEditor == null) {
                Handler.OnKeyUp(e);
            }
            base.OnKeyUp(e);
        }
        protected override void OnKeyPress(KeyPressEventArgs e) {
            if(ActiveEditor == null) {
                Handler.OnKeyPress(e);
            }
            base.OnKeyPress(e);
        }
        /// <summary>
        /// UI Automation requests are answered from the DX accessible tree and never reach the base
        /// window procedure.
        /// </summary>
        protected override void WndProc(ref Message m) {
            if(UIAutomation.Automation.ShouldProcessMessage(m))
            if(UIAutomation.Automation.EnsureReturnRawElementProvider(DXAccessible, ref m, DefaultBoolean.Default))
             return;
            // A parent notification that carries a left-button press is turned into a mouse-down
            // for the HTML handler, unless the point hits the scroll bar. The press's point is
            // unpacked from LParam. The message still goes on to the base handler afterwards.
            if(m.Msg == 528 && DevExpress.Utils.Drawing.Helpers.NativeMethods.GetInt(m.WParam) == 513) {
                Point pt = new Point(DevExpress.Utils.Drawing.Helpers.NativeMethods.GetInt(m.LParam));
                if(!ScrollInfo.CheckHit(pt))
                    Handler.OnMouseDown(new MouseEventArgs((MouseButtons.Left), 1, pt.X, pt.Y, 0));
            }
            base.WndProc(ref m);
        }
        /// <summary>
        /// The scroll bar is notified before the handled check, so it tracks the pointer even when
        /// a MouseMove handler marks the event as handled.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e) {
            ScrollInfo?.NotifyScrollBar(ScrollNotifyAction.MouseMove);
            DXMouseEventArgs mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
            base.OnMouseMove(mouseArgs);
            if(mouseArgs.Handled) return;
            Handler.OnMouseMove(mouseArgs);
        }
        protected override void OnMouseDown(MouseEventArgs e) {
            DXMouseEventArgs mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
            base.OnMouseDown(mouseArgs);
            if(mouseArgs.Handled) return;
            Handler.OnMouseDown(mouseArgs);
        }
        protected override void OnMouseUp(MouseEventArgs e) {
            DXMouseEventArgs mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
            base.OnMouseUp(mouseArgs);
            if(mouseArgs.Handled) return;
            Handler.OnMouseUp(mouseArgs);
        }
        protected override void OnMouseClick(MouseEventArgs e) {
            DXMouseEventArgs mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
            base.OnMouseClick(mouseArgs);
            if(mouseArgs.Handled) return;
        }
        protected override void OnMouseDoubleClick(MouseEventArgs e) {
            DXMouseEventArgs mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
            base.OnMouseDoubleClick(mouseArgs);
            if(mouseArgs.Handled) return;
        }
        protected override void OnMouseLeave(EventArgs e) {
            base.OnMouseLeave(e);
            Handler.OnMouseLeave();
        }
        protected override void OnMouseWheelCore(MouseEventArgs ev) {
            base.OnMouseWheelCore(ev);
            // With an editor open, the wheel scrolls the content only when
            // AllowProcessMouseWheelInEditing allows it. The delta is negated to turn the wheel
            // direction into a scroll offset.
            if(EditorHelper.ActiveEditor == null || AllowProcessMouseWheelInEditing()) {
                ScrollInfo.OnMouseWheel(-ev.Delta);
            }
        }
        /// <summary>
        /// A check editor is closed with its value posted before scrolling goes ahead, so no editor
        /// is left at a position that has scrolled away. Any other active editor blocks the wheel.
        /// </summary>
        protected virtual bool AllowProcessMouseWheelInEditing() {
            if(EditorHelper.ActiveEditor is CheckEdit) {
                CloseEditorCore(true);
                return true;
            }
            return false;
        }
        protected override void OnMouseHWheel(MouseEventArgs ev) {
            base.OnMouseHWheel(ev);
            ScrollInfo.OnMouseHWheel(-ev.Delta);
        }
        protected override Size DefaultSize {
            get { return new Size(defaultSize, defaultSize); }
        }
        #endregion
        /// <summary>
        /// Returns the laid-out size of the root element plus the control's padding. For example,
        /// an element of 200x80 with padding 5 on every side gives 210x90. Returns an empty size
        /// when there is no view info or no element yet.
        /// </summary>
        public Size GetContentSize() {
            if(ViewInfo == null) return Size.Empty;
            // Forces a synchronous repaint to run layout. This only has an effect once the handle
            // exists.
            if(!ViewInfo.IsReady) LayoutChanged();
            if(ViewInfo.Element == null) return Size.Empty;
            return ViewInfo.Element.Size + ScaleDPI.ScalePadding(Padding).Size;
        }
        #region IHtmlContentControl
        string ISupportDxHtmlContent.Template {
            get { return HtmlTemplate.Template; }
            set { HtmlTemplate.Template = value; }
        }
        string ISupportDxHtmlContent.Styles {
            get { return HtmlTemplate.Styles; }
            set { HtmlTemplate.Styles = value; }
        }
        /// <summary>
        /// Returns the same instance every time, with its colors refreshed from the current
        /// ForeColor and BackColor.
        /// </summary>
        AppearanceDefault IHtmlContentControl.DefaultAppearance {
            get {
                defaultAppearance.ForeColor = ForeColor;
                defaultAppearance.BackColor = BackColor;
                return defaultAppearance;
            }
        }
        HtmlContentControlScrollInfo IHtmlContentControl.ScrollInfo { get { return ScrollInfo; } }
        ScaleHelper IHtmlContentControl.ScaleDPI { get { return ScaleDPI; } }
        void IHtmlContentControl.Invalidate(Rectangle rect, bool recalculate) {
            InvalidateCore(recalculate, rect);
        }
        void IHtmlContentControl.Invalidate(bool recalculate) {
            InvalidateCore(recalculate);
        }
        void IHtmlContentControl.Invalidate(DxHtmlLayoutChangeActions changes) {
            InvalidateCore(changes);
        }
        /// <summary>
        /// Tells the element tree which parts changed before the whole control, or only rect, is
        /// marked dirty and invalidated. With no element built yet, only the repaint happens.
        /// </summary>
        void InvalidateCore(DxHtmlLayoutChangeActions changes, Rectangle? rect = null) {
            if(ViewInfo.Element != null)
                ViewInfo.Element.LayoutChanged(changes);
            InvalidateCore(true, rect);
        }
        /// <summary>
        /// With recalculate false, the existing layout is reused and only repainted.
        /// </summary>
        void InvalidateCore(bool recalculate, Rectangle? rect = null) {
            if(recalculate)
                ViewInfo.SetDirty();
            if(rect != null) {
                Invalidate(rect.Value);
                return;
            }
            Invalidate();
        }
        /// <summary>
        /// When the control moves into an HtmlFormBase, the tree is rebuilt so that the form's
        /// default template and styles apply.
        /// </summary>
        protected override void OnParentChanged(EventArgs e) {
            base.OnParentChanged(e);
            var ctrl = Parent as DirectXFormContainerControl;
            if(ctrl != null) {
                DevExpress.XtraEditors.Internal.HtmlFormBase parentForm = ctrl.Parent as DevExpress.XtraEditors.Internal.HtmlFormBase;
                if(parentForm != null)
                    ClearHtmlElement();
            }

        }
        ContentPresenterData IHtmlContentControl.Data { get { return Data; } }
        /// <summary>
        /// An empty template falls back to the default layout of a hosting HtmlFormBase, if there
        /// is one. The same applies to Styles below.
        /// </summary>
        string IHtmlContentControl.Template {
            get {
                string template = HtmlTemplate.Template;
                if(string.IsNullOrEmpty(template)) {
                    var defaultLayout = GetDefaultLayout();
                    if(defaultLayout != null) return defaultLayout.DefaultTemplate;
                }
                return template;
            }
        }
        string IHtmlContentControl.Styles {
            get {
                string style = HtmlTemplate.Styles;
                if(string.IsNullOrEmpty(style)) {
                    var defaultLayout = GetDefaultLayout();
                    if(defaultLayout != null) return defaultLayout.DefaultStyles;
                }
                return style;
            }
        }
        bool IsInHtmlFormBase { 
            get {
                var ctrl = Parent as DirectXFormContainerControl;
                return ctrl != null && ctrl.Parent is DevExpress.XtraEditors.Internal.HtmlFormBase;
            }
        }
        /// <summary>
        /// A default layout comes only from an HtmlFormBase two parents up, through a
        /// DirectXFormContainerControl. In the designer the base form type itself supplies a
        /// design-time layout.
        /// </summary>
        ISupportDefaultDxHtmlContent GetDefaultLayout() {
            var ctrl = Parent as DirectXFormContainerControl;
            if(ctrl != null) {
                DevExpress.XtraEditors.Internal.HtmlFormBase parentForm = ctrl.Parent as DevExpress.XtraEditors.Internal.HtmlFormBase;
                if(parentForm != null) {
                    if(DesignMode && parentForm.GetType() == typeof(DevExpress.XtraEditors.Internal.HtmlFormBase))
                        return parentForm.ResolveDesignTimeDefaultLayout();
                    else
                        return parentForm.DefaultLayout;
                }
            }
            return null;
        }
        DxHtmlContext IHtmlContentControl.Context { get { return contextCore; } }
        bool IHtmlContentControl.IsRightToLeft { get { return IsRightToLeft; } }
        #endregion
        #region IDxHtmlClient
        DxHtmlRootElement IDxHtmlClient.Element {
            get {
                return ViewInfo.Element;
            }
        }

        /// <summary>
        /// While the template is being edited, text nodes show the field name itself. Collection
        /// components may also supply sample values for the designer.
        /// </summary>
        object IDxHtmlClient.GetValue(string fieldName, DxHtmlElementBase element) {
            if(IsTemplateEditing && element != null) {
                if(element.NodeType == DxHtmlNodeType.Text) {
                    return fieldName;
                }
                object result;
                if(DxCollectionComponent.TryGetDesignTimeValue(fieldName, element, out result)) {
                    return result;
                }
            }
            return GetValueCore(fieldName);
        }
        object IDxHtmlClient.GetImage(string imageId, bool field, DxHtmlElementBase element) {
            return GetImageCore(imageId, field);
        }
        /// <summary>
        /// In template editing the raw field name is shown. In design mode inside an HtmlFormBase
        /// it is wrapped in braces to mark it as a binding.
        /// </summary>
        string IDxHtmlClient.GetDisplayValue(string fieldName, DxHtmlElementBase element) {
            if(IsTemplateEditing)
                return fieldName;
            if(DesignMode && IsInHtmlFormBase)
                return "{" + fieldName + "}";
            return GetDisplayValueCore(fieldName);
        }
        /// <summary>
        /// The CustomFieldValue handler may replace the value read from the data. The same args
        /// instance is reused on every call and cleaned up after it, so this path is not reentrant.
        /// </summary>
        protected virtual object GetValueCore(string fieldName) {
            object value = Data.GetRowValue(fieldName);
            valueArgs.SetArgs(fieldName, value);
            RaiseHtmlContentCustomFieldValue(valueArgs);
            return valueArgs.GetValueAndCleanUp();
        }
        /// <summary>
        /// The value goes through CustomFieldValue first, is formatted by the data, and then
        /// CustomDisplayText may override the text. This uses one reused args instance as well.
        /// </summary>
        protected virtual string GetDisplayValueCore(string fieldName) {
            object value;
            string displayValue = GetDisplayValueCore(fieldName, out value);
            displayTextArgs.SetArgs(fieldName, value, displayValue);
            RaiseHtmlContentCustomDisplayText(displayTextArgs);
            return displayTextArgs.DisplayText;
        }
        protected virtual string GetDisplayValueCore(string fieldName, out object value) {
            value = GetValueCore(fieldName);
            return Data.GetDisplayText(fieldName, value);
        }
        /// <summary>
        /// With field true, imageId is a field name and the image comes from the bound data.
        /// Otherwise it is a key looked up in HtmlImages.
        /// </summary>
        protected virtual object GetImageCore(string imageId, bool field) {
            if(field) return GetValueCore(imageId);
            return HtmlImageCollectionHelper.GetImageObject(HtmlImages, imageId);
        }
        #endregion

        #region IHtmlContentControlScrollBarOwner
        bool IHtmlContentControlScrollBarOwner.IsRightToLeft { 
            get { return IsRightToLeft;  } 
        }
        Rectangle IHtmlContentControlScrollBarOwner.ClientRect { get { return ViewInfo.ClientRectangle; } }
        Control IHtmlContentControlScrollBarOwner.Control { get { return this; } }
        int IHtmlContentControlScrollBarOwner.SmallChange { get { return 1; } }
        HtmlContentControlHandler IHtmlContentControlScrollBarOwner.Handler { get { return Handler; } }
        #endregion

        void DevExpress.XtraEditors.Internal.ITouchScrollBarOwner.OnScrollVisibleChanged(bool visible) {
        }

        /// <summary>
        /// Resolves an input tag's control by name among the direct children only. If several
        /// children share the name, the first one is used. An unknown or empty name yields null.
        /// </summary>
        IDxHtmlControl IDxHtmlControlHost.GetControl(string controlName, string controlType) {
            if(string.IsNullOrEmpty(controlName)) return null;
            Control[] ctrls = Controls.Find(controlName, false);
            if(ctrls.Length == 0) return null;
            Control ctrl = ctrls[0];
            return WrapControl(ctrl);            
        }
        /// <summary>
        /// One wrapper per child control, which is reused on later lookups. The wrapper and its
        /// event subscriptions are removed when the control is disposed or taken out of Controls.
        /// </summary>
        IDxHtmlControl WrapControl(Control control) {
            DxHtmlControlWrapper wrapper;
            if(!htmlControlWrappers.TryGetValue(control, out wrapper)) {
                wrapper = new DxHtmlControlWrapper(control);
                control.Disposed += OnWrappedControlDisposed;
                control.GotFocus += OnWrappedControlGotFocus;
                htmlControlWrappers.Add(control, wrapper);
            }
            return wrapper;
        }
        /// <summary>
        /// Does nothing for a control that was never wrapped, so calling it twice (on removal and
        /// on disposal) is harmless.
        /// </summary>
        void UnwrapControl(Control control) {
            DxHtmlControlWrapper wrapper;
            if(!htmlControlWrappers.TryGetValue(control, out wrapper)) return;
            control.Disposed -= OnWrappedControlDisposed;
            control.GotFocus -= OnWrappedControlGotFocus;
            wrapper.Dispose();
            htmlControlWrappers.Remove(control);
        }
        void IDxHtmlControlHost.Invalidate() {
            this.ViewInfo.SetDirty();
            Invalidate();
        }
        protected override void OnControlRemoved(ControlEventArgs e) {
            base.OnControlRemoved(e);
            UnwrapControl(e.Control);
        }
        /// <summary>
        /// A child that got focus on its own (for example by tabbing) moves the HTML focus to its
        /// wrapper, unless we are moving focus ourselves or an element is already active.
        /// </summary>
        void OnWrappedControlGotFocus(object sender, EventArgs e) {
            // This is also skipped when the element tree has not been built yet.
            if(!handleFocus || this.ViewInfo?.Element == null) return;
            if(this.ViewInfo.Element.ActiveElement != null) return;
            Control ctrl = sender as Control;
            if(ctrl == null) return;
            DxHtmlControlWrapper wrapper;
            if(htmlControlWrappers.TryGetValue(ctrl, out wrapper))
                this.ViewInfo.Element.Focus(wrapper);
        }
        void OnWrappedControlDisposed(object sender, EventArgs e) {
            UnwrapControl(sender as Control);
        }
        #region IHtmlContentControlInternal
        Rectangle IHtmlContentControlInternal.DesignLinkBounds {
            get { return this.ViewInfo.DesignLinkBounds; }
        }
        bool IHtmlContentControlInternal.CheckHitInDesignLink(Point point) {
            if(this.ViewInfo.ShouldShowDesignerLink)
                return this.ViewInfo.DesignLinkBounds.Contains(point);
            return false;
        }
        Size IHtmlContentControlInternal.CalcBestSize(int preferredWidth) {
            return this.ViewInfo.CalcBestSize(preferredWidth);
        }
        #endregion

        #region Editing
        void SubscribeActiveEditorEvents(BaseEdit bEdit) {
            if(bEdit == null) return;
            bEdit.EditValueChanged += ActiveEditor_EditValueChanged;
            bEdit.EditValueChanging += ActiveEditor_EditValueChanging;
            bEdit.GotFocus += BEdit_GotFocus;
            bEdit.LostFocus += BEdit_LostFocus;
            bEdit.Modified += BEdit_Modified;
        }
        void BEdit_Modified(object sender, EventArgs e) {
        }
        /// <summary>
        /// Losing focus to the editor's own popup, to a dialog it opens, or while deactivation is
        /// suppressed does not close the editor. Otherwise the value is posted only if the user
        /// changed it.
        /// </summary>
        void BEdit_LostFocus(object sender, EventArgs e) {
            BaseEdit bEdit = this.EditorHelper.ActiveEditor;
            if(bEdit == null) return;
            if(bEdit.EditorContainsFocus || bEdit.CanShowDialog || XtraForm.SuppressDeactivation)
                return;

            CloseEditorCore(bEdit.IsModified);
        }
        void BEdit_GotFocus(object sender, EventArgs e) {
        }
        void ActiveEditor_EditValueChanging(object sender, ChangingEventArgs e) {
            RaiseEditorValueChanging(activeEditorField, e.NewValue);
        }
        void ActiveEditor_EditValueChanged(object sender, EventArgs e) {
        }
        void UnsubscribeActiveEditorEvents() {
            BaseEdit bEdit = this.EditorHelper.ActiveEditor;
            if(bEdit == null) return;
            bEdit.EditValueChanged -= ActiveEditor_EditValueChanged;
            bEdit.EditValueChanging -= ActiveEditor_EditValueChanging;
            bEdit.GotFocus -= BEdit_GotFocus;
            bEdit.LostFocus -= BEdit_LostFocus;
            bEdit.Modified -= BEdit_Modified;
        }
        /// <summary>
        /// Returns true when no editor is open or the editor was closed. Returns false when
        /// validation rejects the value, and then the editor stays open. The editor's events are
        /// unsubscribed before validation and subscribed again when validation fails.
        /// </summary>
        bool CloseEditorCore(bool postValue = true) {
            if(EditorHelper.ActiveEditor == null) return true;
            UnsubscribeActiveEditorEvents();
            if(EditorHelper.ValidateEditor(this)) {
                // The value is written to the data only after validation has passed. After that
                // the field is cleared and HiddenEditor is raised.
                if(postValue)
                    PostEditorCore();
                EditorHelper.HideEditorCore(this, true);
                handleFocus = true;
                activeEditorField = string.Empty;
                RaiseHiddenEditor();
                return true;
            }
            SubscribeActiveEditorEvents(EditorHelper.ActiveEditor);
            return false;
        }

        void PostEditorCore() {
            Data.SetRowValue(activeEditorField, EditorHelper.ActiveEditor.EditValue);
            RaiseEditorValueChanged(activeEditorField, EditorHelper.ActiveEditor.EditValue);
        }

        protected internal override void RaiseEditorKeyDown(KeyEventArgs e) {
            base.RaiseEditorKeyDown(e);
            if(e.Handled)
                return;
            e.Handled = ProcessEditorKeyDown(e);
        }
        /// <summary>
        /// Alt combinations and keys that the editor itself needs are passed on. Enter closes the
        /// editor, posting the value only if it was modified. Escape closes it without posting.
        /// Every other key is reported as handled.
        /// </summary>
        bool ProcessEditorKeyDown(KeyEventArgs e) {
            // Returns false so that the editor keeps processing the key.
            if(e.KeyData.HasFlag(Keys.Alt) || (ActiveEditor != null && ActiveEditor.IsNeededKey((e))))
                return false;
            switch(e.KeyData) {
                case Keys.Enter:
                    CloseEditorCore(EditorHelper.ActiveEditor.IsModified);
                    break;
                case Keys.Escape:
                    CloseEditorCore(false);
                    break;
            }
            return true;
        }
        #region IHtmlRepositoryOwner
        void IDxHtmlRepositoryOwner.Invalidate(Rectangle bounds) {
            Invalidate(bounds);
        }
        AppearanceObject IDxHtmlRepositoryOwner.GetAppearance(DxHtmlInputElementInfo info) {
            return ViewInfo.PaintAppearance;
        }
        DxHtmlElement IDxHtmlRepositoryOwner.CheckUpdateInput(DxHtmlInputElement element) {
            return element;
        }

        [Browsable(false)]
        public BaseEdit ActiveEditor { get { return EditorHelper.ActiveEditor; } }
        /// <summary>
        /// Does nothing when no input element is bound to fieldName or when no element tree exists.
        /// </summary>
        public void ShowEditor(string fieldName) {
            DxHtmlInputElement element = DxHtmlRepositoryProvider.FindInputElement(ViewInfo.Element, (DxHtmlInputElement info) => {
                return info.FieldName == fieldName;
            });
            if(element == null) return;
            ViewInfo.Element.RepositoryHelper.ShowEditor(element, fieldName, false);
        }
        /// <summary>
        /// Writes the active editor's value without closing it or validating it.
        /// </summary>
        public void PostEditor() {
            if(ActiveEditor == null) return;
            PostEditorCore();
        }
        public void HideEditor() {
            CloseEditorCore(false);
        }
        public void CloseEditor() {
            CloseEditorCore(true);
        }
        /// <summary>
        /// Shows an in-place editor for a field. A ShowingEditor handler can cancel it. A repeated
        /// request for the same field while an editor is already active at the same bounds is
        /// ignored, so the active editor is not recreated.
        /// </summary>
        void IDxHtmlRepositoryOwner.ShowEditor(RepositoryItem item, BaseEditViewInfo editViewInfo, string fieldName, object value, Rectangle bounds, AppearanceObject appearance, bool shouldSendMouseEvent) {
            if(!RaiseShowingEditor(fieldName)) return;
            if(activeEditorField == fieldName && this.EditorHelper.ActiveEditor != null && this.EditorHelper.ActiveEditor.Bounds == bounds) return;
            UpdateEditorInfoArgs args = new UpdateEditorInfoArgs(false, bounds, appearance, value,
                LookAndFeel, editViewInfo.ErrorIconText, editViewInfo.ErrorIcon, IsRightToLeft, true);
            // The CustomEditorForEditing handler may replace the repository item. A null result
            // keeps the default item.
            RepositoryItem updatedItem = RaiseCustomEditorForEditing(fieldName, item);
            if(updatedItem != null)
                item = updatedItem;
            BaseEdit editor = EditorHelper.UpdateEditor(item, args);
            // The field must be stored before the editor's events are subscribed.
            // EditValueChanging reports activeEditorField, and PostEditorCore writes the value
            // back to it.
            activeEditorField = fieldName;
            SubscribeActiveEditorEvents(editor);
            // Stays false while the editor is active, so focus moving into the editor does not
            // mark the HTML view as unfocused. CloseEditorCore sets it back to true once the
            // editor has closed.
            handleFocus = false;
            EditorHelper.ShowEditor(editor, this);
            // When the editor was opened by a click, the click is replayed at the current cursor
            // position so that the first click already acts inside the editor.
            if(shouldSendMouseEvent) {
                Point clientPoint = EditorHelper.ActiveEditor.PointToClient(Control.MousePosition);
                EditorHelper.ActiveEditor.SendMouse(clientPoint, MouseButtons.Left);
            }
            RaiseShownEditor();
        }
        bool IDxHtmlRepositoryOwner.CloseEditor(bool focusLeave) {
            return this.CloseEditorCore();
        }
        Type IDxHtmlRepositoryOwner.GetFieldType(string fieldName) {
            if(!Data.IsContainsColumn(fieldName)) return null;
            return Data.DataController.Columns[fieldName].Type;
        }
        RepositoryItem IDxHtmlRepositoryOwner.GetColumnRepository(DxHtmlInputElement element) {
            return null;
        }
        RepositoryItem IDxHtmlRepositoryOwner.GetCustomRepository(DxHtmlInputElement element, RepositoryItem defaultRepository) {
            RepositoryItem item = RaiseCustomEditor(element.FieldName, defaultRepository);
            return item;
        }
        #endregion
        #endregion

        #region ITemplateEditingSupport
        [Browsable(false), DefaultValue(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)]
        public bool IsTemplateEditing { get; set; }
        #endregion

        #region IToolTipControlClient
        bool IToolTipControlClient.ShowToolTips {
            get { return true; }
        }
        ToolTipControlInfo IToolTipControlClient.GetObjectInfo(Point point) {
            return contextCore.GetToolTipInfo(this.ViewInfo.Element, point);
        }
        #endregion

        #region IDxHtmlClient
        public void ForEach(Action<DxHtmlElement> action, Predicate<DxHtmlElement> predicate = null) {
            this.ViewInfo.Element?.ForEach(action, predicate);
        }
        public DxHtmlElement FindElementById(string id) {
            return this.ViewInfo.Element?.FindElementById(id);
        }
        public IEnumerable<DxHtmlElement> FindElementsByClass(string @class) {
            return this.ViewInfo.Element?.GetElementsByClass(@class);
        }
        public IEnumerable<DxHtmlElement> FindElementsByTag(string name) {
            return this.ViewInfo.Element?.GetElementsByTagName(name);
        }
        #endregion
        #region IDxHtmlDesignerDataProvider
        object IDxHtmlDesignerDataProvider.GetHtmlImages() {
            return this.HtmlImages;
        }
        string[] IDxHtmlDesignerDataProvider.GetFields() {
            return null;
        }
        #endregion
        #region IStyleExceptionProvider
        event EventHandler<ExceptionsUpdatedEventArgs> exceptionsUpdated;
        event EventHandler<ExceptionsUpdatedEventArgs> IStyleExceptionProvider.ExceptionsUpdated {
            add { exceptionsUpdated += value; }
            remove { exceptionsUpdated -= value; }
        }
        void IStyleExceptionProvider.UpdateExceptions(ExceptionsUpdatedEventArgs args) {
            exceptionsUpdated?.Invoke(this, args);
        }
        #endregion
        /// <summary>
        /// Calculates characteristics of an object at any point "under" the HTML element contents.
        /// </summary>
        /// <param name="location">Specifies the point to be checked.</param>
        /// <returns>A DevExpress.Utils.Html.DxHtmlHitInfo object which contains information about the HTML element "active" at the specified point.</returns>
        /// <seealso cref="DevExpress.Utils.Html.DxHtmlHitInfo"/>
        public DxHtmlHitInfo CalcHitInfo(Point location) {
            return ViewInfo.CalcHitInfo(location);
        }
        #region ISupportDxHtmlSelectione
        Color ISupportDxHtmlSelection.SelectionForeColor {
            get {
                return selectionSkinColorsProvider.ForeColor;
            }
        }
        Color ISupportDxHtmlSelection.SelectionBackColor {
            get {
                return selectionSkinColorsProvider.BackColor;
            }
        }
        bool ISupportDxHtmlSelection.AllowSelection { get { return QueryAllowContentSelection(); } }
        #endregion

        #region Accessibility

        internal BaseAccessible DXAccessible {
            get {
                if(dxAccessible == null) dxAccessible = CreateAccessibleInstance();
                return dxAccessible;
            }
        }

        internal bool HasAccessible {
            get {
                return dxAccessible != null;
            }
        }

        protected internal virtual BaseAccessible CreateAccessibleInstance() {
            return new HtmlContentControlAccessible(this);
        }

        /// <summary>
        /// With accessibility disabled globally, the standard WinForms object is used instead of
        /// the DX tree.
        /// </summary>
        protected override AccessibleObject CreateAccessibilityInstance() {
            if(WindowsFormsSettings.DisableAccessibility == DefaultBoolean.True) return base.CreateAccessibilityInstance();
            return DXAccessible.Accessible;
        }
        protected override AccessibleObject GetAccessibilityObjectById(int objectId) {
            if(WindowsFormsSettings.DisableAccessibility == DefaultBoolean.True) return base.GetAccessibilityObjectById(objectId);
            BaseAccessible res = DXAccessible.GetAccessibleById(objectId);
            if(res == null) return null;
            return res.Accessible;
        }

        protected bool ShouldNotifyAccessibilityClients {
            get {
                return IsHandleCreated && !IsDisposed && DevExpress.Utils.Helpers.DXAccessibility.ShouldNotifyClients;
            }
        }
        /// <summary>
        /// Notifications are sent only with a live handle and when accessibility clients are
        /// listening. int.MinValue marks that no object id was given.
        /// </summary>
        protected internal void NotifyAccessibilityClients(AccessibleEvents events, int childIndex = -1, int objectID = int.MinValue) {
            if(ShouldNotifyAccessibilityClients)
                DevExpress.Utils.Helpers.DXAccessibility.NotifyClients(events, DevExpress.Utils.Helpers.DXAccessibility.GetAutomationElementForNotify(DXAccessible, childIndex, objectID), this, childIndex, objectID);
        }
        /// <summary>
        /// Does nothing until an accessible object has been created, so creating it here is never
        /// triggered by a notification.
        /// </summary>
        protected internal void NotifyAccessibilityClients(AccessibleEvents events, DxHtmlElement element) {
            if(!HasAccessible) return;
            if(!ShouldNotifyAccessibilityClients) return;
            var rootAcc = (DXAccessible as HtmlContentControlAccessible)?.RootAccessible;
            if(rootAcc == null || element == null) return; 
            var acc = DXAccessible.FindAccessible((accessible) => {
                DxHtmlBaseAccessible htmlAcc = accessible as DxHtmlBaseAccessible;
                return htmlAcc?.Element == element;
            });
            if(acc == null) return;
            NotifyAccessibilityClients(events, -1, acc.ObjectId);
        }
        /// <summary>
        /// The accessible children are rebuilt only if a client has already asked for them. The
        /// Reorder notification then tells clients to query again.
        /// </summary>
        protected virtual void UpdateAccessibilityObject() {
            if(HasAccessible) {
                DXAccessible.ForceResetCollection();
                NotifyAccessibilityClients(AccessibleEvents.Reorder, -1, int.MinValue);
            }
        }
        #endregion

        #region ICommandBindingContext implementation
        /// <summary>
        /// Every click whose element, or one of its ancestors, has elementId runs the command. Its
        /// can-execute result enables or disables the element with that id.
        /// </summary>
        public IDisposable BindCommand(object command, string elementId, Func<object> queryCommandParameter) {
            return CommandHelper.Bind(this,
                (HtmlContentControl htmlControl, Action execute) => {
                    htmlControl.ElementMouseClick += (s, e) => execute();
                }, (HtmlContentControl htmlControl, Func<bool> canExecute) => {
                    OnUpdateElementState(htmlControl, elementId, canExecute);
                }, GetFilterElementMouseClickByElementID(elementId),
                command, queryCommandParameter);
        }
        public IDisposable BindCommand(Expression<Action> commandSelector, object source, string elementId, Func<object> queryCommandParameter) {
            return CommandHelper.Bind(this,
                (HtmlContentControl htmlControl, Action execute) => {
                    htmlControl.ElementMouseClick += (s, e) => execute();
                }, (HtmlContentControl htmlControl, Func<bool> canExecute) => {
                    OnUpdateElementState(htmlControl, elementId, canExecute);
                }, GetFilterElementMouseClickByElementID(elementId),
                commandSelector, source, queryCommandParameter);
        }
        /// <summary>
        /// A null parameter query passes default(T) to the command.
        /// </summary>
        public IDisposable BindCommand<T>(Expression<Action<T>> commandSelector, object source, string elementId, Func<T> queryCommandParameter) {
            return CommandHelper.Bind(this,
                (HtmlContentControl htmlControl, Action execute) => {
                    htmlControl.ElementMouseClick += (s, e) => execute();
                }, (HtmlContentControl htmlControl, Func<bool> canExecute) => {
                        OnUpdateElementState(htmlControl, elementId, canExecute);
                }, GetFilterElementMouseClickByElementID(elementId),
                commandSelector, source, () => queryCommandParameter == null ? default(T) : queryCommandParameter());
        }
        /// <summary>
        /// Matching on an ancestor id lets clicks on nested content, such as an icon inside a
        /// button, trigger the command.
        /// </summary>
        static Predicate<DxHtmlElementMouseEventArgs> GetFilterElementMouseClickByElementID(string elementId) {
            return (DxHtmlElementMouseEventArgs args) => args.ElementId == elementId || args.ParentHasId(elementId);
        }
        void OnUpdateElementState(HtmlContentControl htmlControl, string elementID, Func<bool> canExecute) {
            htmlControl.SetEnabledState(elementID, canExecute());
        }
        #endregion ICommandBindingContext implementation

        static readonly object paintExEventKey = new object();
        static readonly object
                               customDisplayText = new object(),
                                customFieldValue = new object(),
                                   elementMouseClick = new object(),
                                        elementMouseDown = new object(),
                                        elementMouseUp = new object(),
                                        elementMouseMove = new object(),
                                        elementMouseOver = new object(),
                                        elementMouseOut = new object(),
                                   selectedTextChanged = new object(),
                                    editorValueChanging = new object(),
                                    editorValueChanged = new object(),
                                        customEditor = new object(),
                                        customEditorForEditing = new object(),
                                        validatingEditor = new object(),
                                        showingEditor = new object(),
                                        shownEditor = new object(),
                                        hiddenEditor = new object();

        bool IHtmlContentControl.Enabled => this.Enabled;
    }
}
#endif
