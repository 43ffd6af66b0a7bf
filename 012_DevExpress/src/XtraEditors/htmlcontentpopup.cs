#if DX_STANDIN
// DX_STANDIN: the vendor's HTML renderer is not had; the popup is a borderless window with an HtmlContentControl that shows the template's text.
namespace DevExpress.XtraEditors {
    public class HtmlContentPopup : System.ComponentModel.Component, System.ComponentModel.ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }
        System.Windows.Forms.Form window;
        public HtmlContentPopup() { }
        public HtmlContentPopup(System.ComponentModel.IContainer container) { container?.Add(this); }
        public DevExpress.Utils.Html.HtmlTemplate HtmlTemplate { get; } = new DevExpress.Utils.Html.HtmlTemplate();
        public object HtmlImages { get; set; }
        public object DataContext { get; set; }
        public System.Windows.Forms.Control ContainerControl { get; set; }
        public DevExpress.Utils.DefaultBoolean HideOnElementClick { get; set; }
        public DevExpress.Utils.DefaultBoolean UseDirectXPaint { get; set; }
        /// <summary>Raised by handlers of the shown content; the stand-in knows no elements to hit.</summary>
        public event System.EventHandler<DevExpress.Utils.Html.DxHtmlElementMouseEventArgs> ElementMouseClick;
        protected void RaiseElementMouseClick(DevExpress.Utils.Html.DxHtmlElementMouseEventArgs e) { ElementMouseClick?.Invoke(this, e); }
        /// <summary>Shows the template's text in a borderless window at the given screen bounds.</summary>
        public void Show(System.Windows.Forms.Control owner, System.Drawing.Rectangle screenBounds) {
            Hide();
            var content = new HtmlContentControl { Dock = System.Windows.Forms.DockStyle.Fill };
            content.HtmlTemplate.Template = HtmlTemplate.Template;
            window = new System.Windows.Forms.Form { FormBorderStyle = System.Windows.Forms.FormBorderStyle.None, ShowInTaskbar = false, StartPosition = System.Windows.Forms.FormStartPosition.Manual, Bounds = screenBounds };
            window.Controls.Add(content);
            window.Deactivate += (s, e) => Hide();
            window.Show(owner?.FindForm());
        }
        public void Hide() { var w = window; window = null; if (w != null) { w.Close(); w.Dispose(); } }
    }
}
#else
using System;
using System.Linq.Expressions;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Imaging;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.MVVM;
using DevExpress.Utils.MVVM.Services;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Editors;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Text;
using DevExpress.Utils.Internal;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DirectXPaint.DirectComposition;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Design;
using DevExpress.Utils.Frames;
using DevExpress.Skins;
using DevExpress.Utils.Extensions;
using DevExpress.Sparkline;
using DevExpress.Data.Filtering;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Security;
using System.Security.Permissions;
using DevExpress.Utils.DPI;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Helpers;
namespace DevExpress.XtraEditors {
	[
	ToolboxTabName(AssemblyInfo.DXTabComponents),
	DXToolboxItem(DXToolboxItemKind.Free),
	ToolboxBitmap(typeof(XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "HtmlContentPopup.bmp"),
	Description(" Allows you to show a popup window with a UI rendered from an HTML-CSS template. Can show data from a bound data context (a business object or data source item).")   
]
	[Designer("DevExpress.XtraEditors.Design.HtmlContentPopupDesigner, " + AssemblyInfo.SRAssemblyEditorsDesign)]
	public partial class HtmlContentPopup : ComponentBase, DevExpress.Utils.MVVM.ISupportCommandBindingForElements<string>, ISupportInitialize, DevExpress.Utils.Html.IDxHtmlDesignerDataProvider {
		 [DXHelpExclude(true)]
		public sealed class HtmlContentPopupFluentAPI<TViewModel> where TViewModel : class {
			readonly HtmlContentPopup owner;
			readonly MVVMContextFluentAPI<TViewModel> embeddedFluentAPI;
			public HtmlContentPopupFluentAPI(HtmlContentPopup owner, MVVMContext embeddedContext) {
				this.owner = owner;
				this.embeddedFluentAPI = embeddedContext.OfType<TViewModel>();
			}
			public TViewModel ViewModel { get { return embeddedFluentAPI.ViewModel; } }
			[EditorBrowsable(EditorBrowsableState.Never)]
			public void BindCommand(string elementID, Expression<Action<TViewModel>> commandSelector) { embeddedFluentAPI.BindCommandToElement<string>(owner, elementID, commandSelector); }
			[EditorBrowsable(EditorBrowsableState.Never)]
			public void BindCancelCommand(string elementID, Expression<Action<TViewModel>> commandSelector) { embeddedFluentAPI.BindCancelCommandToElement<string>(owner, elementID, commandSelector); }
			public void BindCommand(string elementID, Expression<Func<TViewModel, Action>> commandSelector) { embeddedFluentAPI.BindCommandToElement<string>(owner, elementID, commandSelector); }
			public void BindCommand(string elementID, Expression<Func<TViewModel, Func<System.Threading.Tasks.Task>>> asyncCommandSelector) { embeddedFluentAPI.BindCommandToElement<string>(owner, elementID, asyncCommandSelector); }
			public void BindCancelCommand(string elementID, Expression<Func<TViewModel, Func<System.Threading.Tasks.Task>>> asyncCommandSelector) { embeddedFluentAPI.BindCancelCommandToElement<string>(owner, elementID, asyncCommandSelector); }
			public IDisposable SetTrigger<TValue>(Expression<Func<TViewModel, TValue>> selectorExpression, Action<TViewModel, TValue> triggerAction) { return embeddedFluentAPI.SetTrigger<TValue>(selectorExpression, triggerAction); }
			public IDisposable SetTrigger<TValue>(Expression<Func<TViewModel, TValue>> selectorExpression, Action<TValue> triggerAction) { return embeddedFluentAPI.SetTrigger<TValue>(selectorExpression, triggerAction); }
		}
		private sealed class PopupWindowFactory : IWindowFactory, IViewModelHostWindowFactory, IWindow, IPopupWindow, IDisposable {
			 readonly HtmlContentPopup htmlContentPopup;
			public PopupWindowFactory(HtmlContentPopup htmlContentPopup) {
				this.htmlContentPopup = htmlContentPopup;
				// The popup's Closing and Closed events are forwarded to IWindow subscribers with
				// this factory as the sender.
				this.htmlContentPopup.Closing += OnClosing;
				this.htmlContentPopup.Closed += OnClosed;
			}
			/// <summary>
			/// The popup's own window is destroyed along with the factory, but the popup component
			/// itself is kept.
			/// </summary>
			void IDisposable.Dispose() {
				htmlContentPopup.Closing -= OnClosing;
				htmlContentPopup.Closed -= OnClosed;
				htmlContentPopup.DestroyWindow();
				DisposeHelper.Dispose(ref content);
				GC.SuppressFinalize(this);
			}
			MVVMContext Context { get { return htmlContentPopup.embeddedContext; } }
			IWindow IWindowFactory.Create() {
				return this;
			}
			Control IViewModelHostWindowFactory.CreateAndInitializeView(object viewModel, object parameter, object parentViewModel) {
				return Context.CreateViewStub(viewModel, parameter, parentViewModel);
			}
			string IWindow.Title {
				get { return Context == null ? null : MVVMContext.GetTitle(Context) as string; }
				set { }
			}
			Control IWindow.Content { get { return content; } }
			FormWindowState IWindow.WindowState {
				get { return FormWindowState.Normal; }
				set { }
			}
			FormStartPosition startPosition = FormStartPosition.CenterParent;
			FormStartPosition IWindow.StartPosition {
				get { return startPosition; }
				set { startPosition = value; }
			}
			Control content;
			Size defaultSize = new Size(300, 300);
			Point? popupLocationCore;
			Point IPopupWindow.PopupLocation {
				get { return popupLocationCore ?? new Point(0, 0); }
				set { popupLocationCore = value; }
			}
			Size? popupSizeCore;
			Size IPopupWindow.PopupSize {
				get { return popupSizeCore ?? new Size(0, 0); }
				set { popupSizeCore = value; }
			}
			bool IPopupWindow.DestroyOnHide {
				get { return htmlContentPopup.DestroyOnHide; }
				set { htmlContentPopup.DestroyOnHide = value; }
			}
			readonly EventHandlerList Events = new EventHandlerList();
			void IWindow.Activate() { htmlContentPopup.Activate(); }
			void IWindow.Close() { htmlContentPopup.Close(); }
			event CancelEventHandler IWindow.Closing { add { Events.AddHandler(closing, value); } remove { Events.RemoveHandler(closing, value); } }
			event EventHandler IWindow.Closed { add { Events.AddHandler(closed, value); } remove { Events.RemoveHandler(closed, value); } }
			void OnClosing(object sender, CancelEventArgs e) {
				var handler = Events[closing] as CancelEventHandler;
				if (handler != null) handler(this, e);
			}
			void OnClosed(object sender, EventArgs e) {
				var handler = Events[closed] as EventHandler;
				if (handler != null) handler(this, e);
			}
			void IWindow.Hide() { htmlContentPopup.Hide(); }
			void IWindow.Restore() {
				// Restore does nothing until Show or ShowDialog has supplied content.
				if(content != null) htmlContentPopup.Show(GetDefaultOwner(), GetPopupBounds());
			}
			void IWindow.Show(IWin32Window owner, Control content) {
				if(content == null)
					return;
				this.content = content;
				if(owner == null)
					htmlContentPopup.Show(GetDefaultOwner(), GetPopupBounds());
				else
					htmlContentPopup.Show(owner, GetPopupBounds());
			}
			DialogResult IWindow.ShowDialog(IWin32Window owner, Control content) {
				if(content == null)
					return DialogResult.None;
				this.content = content;
				if(owner == null)
					return htmlContentPopup.ShowDialog(GetDefaultOwner(), GetPopupBounds());
				return htmlContentPopup.ShowDialog(owner, GetPopupBounds());
			}
			IWin32Window GetDefaultOwner() { return htmlContentPopup.ContainerControl ?? XtraBaseForm.GuessOwner(); }
			Rectangle GetPopupBounds() {
				Rectangle containerBounds;
				ContainerControl container = htmlContentPopup.ContainerControl;
				if(container == null) {
					containerBounds = Screen.PrimaryScreen.Bounds;
				} else {
					containerBounds = container.RectangleToScreen(container.ClientRectangle);
				}
				// Manual placement uses the size exactly as given. Centered placement scales the
				// size by the target monitor's DPI; for example, 300x300 at a factor of 1.5
				// becomes 450x450.
				Size popupSize = popupSizeCore ?? defaultSize;
				if (startPosition != FormStartPosition.Manual)
					popupSize = AjustPopupSizeByDPI(containerBounds, popupSize);
				if(startPosition == FormStartPosition.Manual) {
					if (popupLocationCore.HasValue)
						return new Rectangle(popupLocationCore.Value, popupSize);
					return new Rectangle(containerBounds.Location, popupSize);
				} else
					return PlacementHelper.Arrange(popupSize, containerBounds, ContentAlignment.MiddleCenter);
			}
			static Size AjustPopupSizeByDPI(Rectangle containerBounds, Size popupSize) {
				bool shouldUsePerMonitorEngine = DpiAwarenessHelper.Default.IsPerMonitor();
				float factor = shouldUsePerMonitorEngine ? GetDpiForMonitor(containerBounds) : DpiProvider.Default.DpiScaleFactor;
				return ScaleUtils.ScaleSize(popupSize, factor);
			}
			static float GetDpiForMonitor(Rectangle containerBounds) {
				// The DPI is taken from the monitor nearest the center of the container, or of the
				// primary screen when there is no container.
				IntPtr handle = DevExpress.Utils.Drawing.Helpers.NativeMethods.MonitorFromPoint(new Point(containerBounds.Location.X + containerBounds.Width / 2, containerBounds.Location.Y + containerBounds.Height / 2),
					DevExpress.Utils.Drawing.Helpers.NativeMethods.MONITORFROMWINDOW_FLAGS.MONITOR_DEFAULTTONEAREST);
				return DevExpress.Utils.Drawing.Helpers.NativeMethods.GetDpiForMonitor(handle, DevExpress.Utils.Drawing.Helpers.NativeMethods.MONITOR_DPI_TYPE.MDT_EFFECTIVE_DPI);
			}
		}
		bool? inDesignerHostCreateComponent;
		MVVMContext embeddedContext;
		bool? destroyOnHideCore;
		PopupWindowFactory popupWindowFactory;
		object htmlImages;
		ContainerControl containerControlCore;
		object dataContextCore;
		BindingContext bindingContextCore;
		Type viewModelTypeCore;
		int initializing;
		DefaultBoolean useDirectXPaint;
		IComponentChangeService componentChangeService;
		HtmlContentWindow window;
		DefaultBoolean hideOnElementClickCore = DefaultBoolean.Default;
		DefaultBoolean hideAutomaticallyCore = DefaultBoolean.Default;
		int autoHidingDelayCore = 250;
		int autoHidingProlongationDelayCore = 250;
		HashSet<string> disabledElementsQueue = new HashSet<string>();
		#region Command binding
		public IDisposable BindCommand(object command, string elementId, Func<object> queryCommandParameter) {
			return CommandHelper.Bind<HtmlContentPopup, DxHtmlElementMouseEventArgs>(this,
				(htmlPopup, execute) => { htmlPopup.ElementMouseClick += (s, e) => execute(); },
				(htmlPopup, canExecute) => { OnUpdateElementState(htmlPopup, elementId, canExecute); },
				GetFilterElementMouseClickByElementID(elementId), command, queryCommandParameter);
		}
		public IDisposable BindCommand(Expression<Action> commandSelector, object source, string elementId, Func<object> queryCommandParameter) {
			return CommandHelper.Bind<HtmlContentPopup, DxHtmlElementMouseEventArgs>(this,
				(htmlPopup, execute) => { htmlPopup.ElementMouseClick += (s, e) => execute(); },
				(htmlPopup, canExecute) => { OnUpdateElementState(htmlPopup, elementId, canExecute); },
				GetFilterElementMouseClickByElementID(elementId), commandSelector, source, queryCommandParameter);
		}
		/// <summary>
		/// If there is no parameter callback, default(T) is passed as the command parameter.
		/// </summary>
		public IDisposable BindCommand<T>(Expression<Action<T>> commandSelector, object source, string elementId, Func<T> queryCommandParameter) {
			return CommandHelper.Bind<HtmlContentPopup, T, DxHtmlElementMouseEventArgs>(this,
				(htmlPopup, execute) => { htmlPopup.ElementMouseClick += (s, e) => execute(); },
				(htmlPopup, canExecute) => { OnUpdateElementState(htmlPopup, elementId, canExecute); },
				GetFilterElementMouseClickByElementID(elementId), commandSelector, source,
				() => (object)(queryCommandParameter != null ? queryCommandParameter() : default(T)));
		}
		static Predicate<DxHtmlElementMouseEventArgs> GetFilterElementMouseClickByElementID(string elementId) {
			// A click on a descendant of the bound element also counts as a click on it.
			return args => args.ElementId == elementId || args.ParentHasId(elementId);
		}
		void OnUpdateElementState(HtmlContentPopup htmlPopup, string elementID, Func<bool> canExecute) {
			htmlPopup.SetEnabledState(elementID, canExecute());
		}
		#endregion
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool IsDesignMode {
			get { return DesignMode || GetIsDesignMode(); }
		}
		bool GetIsDesignMode() {
			return GetIsDesignMode(this) || DesignTimeTools.GetIsInDesignerHostCreateComponent(ref inDesignerHostCreateComponent, 4);
		}
		static bool GetIsDesignMode(HtmlContentPopup popup) {
			return DesignTimeTools.GetIsDesignModeRecursive<HtmlContentPopup>(popup, ctx => ctx == null ? null : ctx.ContainerControl);
		}
		public HtmlContentPopupFluentAPI<TViewModel> OfType<TViewModel>() where TViewModel : class {
			return new HtmlContentPopupFluentAPI<TViewModel>(this, EnsureEmbeddedContext());
		}
		protected MVVMContext EnsureEmbeddedContext() {
			// Created lazily, and it takes the current ContainerControl. Later changes to
			// ContainerControl are passed on by its setter.
			return embeddedContext ?? (embeddedContext = new MVVMContext(this.Container) { ContainerControl = ContainerControl });
		}
		/// <summary>
		/// An explicit DestroyOnHide setting wins; when it is unset, only modal windows are
		/// destroyed on hide.
		/// </summary>
		bool CanDestroyOnHidden(bool isModal) {
			return destroyOnHideCore.GetValueOrDefault(isModal);
		}
		bool DestroyOnHide {
			get { return destroyOnHideCore.GetValueOrDefault(); }
			set { destroyOnHideCore = value; }
		}
		public WindowService CreateWindowService(IWin32Window owner = null) {
			popupWindowFactory = popupWindowFactory ?? new PopupWindowFactory(this);
			return WindowService.Create(owner ?? ContainerControl, (string)null, popupWindowFactory);
		}
		public HtmlContentPopup() : this((IContainer)null) { }
		public HtmlContentPopup(IContainer container) {
			if(container != null)
				container.Add(this);
			Appearance = CreateAppearance();
			HtmlTemplate = CreateHtmlTemplate();
			HtmlTemplate.PropertyChanged += (s, e) => OnHtmlTemplateChanged();
			useDirectXPaint = DefaultBoolean.Default;
		}
		protected sealed override void Dispose(bool disposing) {
			if(disposing)
				OnDisposing();
			base.Dispose(disposing);
		}
		protected virtual void OnDisposing() {
			if(embeddedContext != null)
				embeddedContext.Dispose();
			DestroyWindow();
		}
		void DestroyWindow() {
			if(window != null) {
				if(window.IsVisible)
					window.Hide();
				window.Dispose();
			}
			window = null;
		}
		[DefaultValue(null), DXCategory("Behavior"), RefreshProperties(RefreshProperties.All), Description("")]
		public ContainerControl ContainerControl {
			[DebuggerStepThrough]
			get { return containerControlCore; }
			set {
				if(value == containerControlCore) return;
				containerControlCore = value;
				if(embeddedContext != null)
					embeddedContext.ContainerControl = value;
			}
		}
		[Description("Gets or sets the window’s data context (a business object or data source item)."), DXCategory("Data"),
		 AttributeProvider(typeof(IListSource)), DefaultValue(null)]
		public object DataContext {
			get { return dataContextCore; }
			// The template is also flagged as changed, so design-time change notifications fire
			// and the layout refreshes even when the window is hidden.
			set {
				if(dataContextCore == value) return;
				dataContextCore = value;
				OnDataContextChanged();
				OnHtmlTemplateChanged();
			}
		}
		void OnDataContextChanged() {
			if(Window != null && Window.IsVisible) {
				Window.UpdateDataSource(DataContext);
				Window.UpdateLayout();
			}
		}
		[Description("Gets or sets an object that stores custom data."), DXCategory("Data"), DefaultValue(null),
		 Editor(typeof(UIObjectEditor), typeof(UITypeEditor)), TypeConverter(typeof(ObjectEditorTypeConverter))]
		public object Tag { get; set; }
		[DefaultValue(null), Description("Gets or sets the component that controls the behavior and appearance of hints displayed for HTML elements."), DXCategory("ToolTip")]
		public ToolTipController ToolTipController { get; set; }
		protected BindingContext BindingContext {
			get {
				if(bindingContextCore == null)
					bindingContextCore = new BindingContext();
				return bindingContextCore;
			}
		}
		protected virtual object GetDataContext() {
			return DataContext ?? GetViewModel();
		}
		protected virtual object GetViewModel() {
			// No view model is created at design time, so the designer does not instantiate user
			// types.
			if(ViewModelType == null || IsDesignMode)
				return null;
			IViewModelProvider provider = EnsureEmbeddedContext();
			return provider == null ? null : provider.ViewModel;
		}
		[DefaultValue(null), DXCategory("Data"), RefreshProperties(RefreshProperties.All),
		 TypeConverter("DevExpress.Utils.MVVM.Design.ViewModelSourceObjectTypeConverter, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a"),
		 Description("")]
		public Type ViewModelType {
			get { return viewModelTypeCore; }
			set {
				if(viewModelTypeCore == value) return;
				viewModelTypeCore = value;
				if(!IsDesignMode)
					EnsureEmbeddedContext().ViewModelType = value;
			}
		}
		[Description(""), DXCategory("Events")]
		public event ViewModelSetEventHandler ViewModelSet {
			add { EnsureEmbeddedContext().ViewModelSet += value; }
			remove { EnsureEmbeddedContext().ViewModelSet -= value; }
		}
		[Description(""), DXCategory("Events")]
		public event ViewModelReleaseEventHandler ViewModelRelease {
			add { EnsureEmbeddedContext().ViewModelRelease += value; }
			remove { EnsureEmbeddedContext().ViewModelRelease -= value; }
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool IsViewModelCreated {
			[DebuggerStepThrough]
			get { return embeddedContext != null && embeddedContext.IsViewModelCreated; }
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Advanced)]
		public void SetViewModel(Type viewModelType, object viewModel) {
			MVVMContext context = EnsureEmbeddedContext();
			context.SetViewModel(viewModelType, viewModel);
			// The type is read back from the context, so ViewModelType stays in sync without going
			// through its setter.
			viewModelTypeCore = context.ViewModelType;
		}
		#region ISupportInitialize
		void ISupportInitialize.BeginInit() {
			initializing++;
		}
		void ISupportInitialize.EndInit() {
			// Initialization happens once, when the outermost EndInit balances the first
			// BeginInit.
			if(--initializing == 0)
				OnInitialized();
		}
		protected virtual void OnInitialized() {
			// At design time, or while the designer host is creating the component, the view model
			// type is not pushed, so nothing gets constructed.
			if(!IsDesignMode && ViewModelType != null && !DesignTimeTools.GetIsInDesignerHostCreateComponent(ref inDesignerHostCreateComponent, 4)) {
				MVVMContext context = EnsureEmbeddedContext();
				context.ViewModelType = ViewModelType;
			}
		}
		#endregion
		#region Properties
		[Description("Contains the window’s appearance settings."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Appearance")]
		public AppearanceObject Appearance { get; private set; }
		[DefaultValue(DefaultBoolean.Default), DXCategory("Behavior"), RefreshProperties(RefreshProperties.All),
		 Description("Gets or sets whether the HtmlContentPopup is hidden when a user clicks any element within this popup.")]
		public DefaultBoolean HideOnElementClick {
			get { return hideOnElementClickCore; }
			set { hideOnElementClickCore = value; }
		}
		protected internal virtual bool CanHideOnElementClick() {
			return HideOnElementClick == DefaultBoolean.True;
		}
		[DefaultValue(DefaultBoolean.Default), DXCategory("Behavior"), RefreshProperties(RefreshProperties.All),
		 Description("Gets or sets whether the HtmlContentPopup (opened as a popup window) is automatically closed after a specific delay (HtmlContentPopup.AutoHidingDelay).")]
		public DefaultBoolean HideAutomatically {
			get { return hideAutomaticallyCore; }
			set { hideAutomaticallyCore = value; }
		}
		protected internal virtual bool CanHideAutomatically() {
			return HideAutomatically == DefaultBoolean.True;
		}
		[DefaultValue(250), DXCategory("Behavior"), RefreshProperties(RefreshProperties.All),
		 Description("Gets or sets a delay after which the HtmlContentPopup (opened as a popup window) is automatically closed if the HtmlContentPopup.HideAutomatically property is enabled.")]
		public int AutoHidingDelay {
			get { return autoHidingDelayCore; }
			set { autoHidingDelayCore = value; }
		}
		[DefaultValue(250), DXCategory("Behavior"), RefreshProperties(RefreshProperties.All), Description("")]
		public int AutoHidingProlongationDelay {
			get { return autoHidingProlongationDelayCore; }
			set { autoHidingProlongationDelayCore = value; }
		}
		protected virtual AppearanceObject CreateAppearance() {
			return new AppearanceObject();
		}
		protected virtual HtmlTemplate CreateHtmlTemplate() {
			return new HtmlTemplate();
		}
		protected bool ShouldSerializeAppearance() {
			return Appearance.ShouldSerialize();
		}
		protected void ResetAppearance() {
			Appearance.Reset();
		}
		[Description("Gets the window’s HTML-CSS template."), DXCategory("Layout"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		 Editor("DevExpress.XtraEditors.Design.HtmlContentEditor, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor))]
		public HtmlTemplate HtmlTemplate { get; private set; }
		[DefaultValue(null), Description("Gets or sets the source of images to display using <img> tags."), DXCategory("Appearance"),
		 TypeConverter(typeof(ImageCollectionImagesConverter))]
		public object HtmlImages {
			get { return htmlImages; }
			set {
				if(htmlImages == value) return;
				htmlImages = value;
				OnPropertiesChanged();
			}
		}
		[DefaultValue(DefaultBoolean.Default), Description(""), DXCategory("Appearance")]
		public DefaultBoolean UseDirectXPaint {
			get { return useDirectXPaint; }
			set {
				if(UseDirectXPaint == value) return;
				useDirectXPaint = value;
				OnUseDirectXPaintChanged();
			}
		}
		void OnUseDirectXPaintChanged() {
			// Turning DirectX paint on also disables advanced title painting process-wide.
			if(UseDirectXPaint == DefaultBoolean.True)
				DirectXProvider.DisableAdvancedTitlePainting();
		}
		internal bool GetUseDirectXPaint() {
			// Default defers to the global DirectXProvider setting.
			if(UseDirectXPaint == DefaultBoolean.Default)
				return DirectXProvider.UseDirectXPaint == DefaultBoolean.True;
			return UseDirectXPaint == DefaultBoolean.True;
		}
		#endregion
		#region Design-time notifications
		protected internal IComponentChangeService ComponentChangeService {
			get {
				if(componentChangeService == null)
					componentChangeService = GetIComponentChangeService();
				return componentChangeService;
			}
		}
		protected internal void FireChanging() {
			if(ComponentChangeService == null) return;
			ComponentChangeService.OnComponentChanging(this, null);
		}
		protected internal void FireChanged() {
			if(ComponentChangeService == null) return;
			ComponentChangeService.OnComponentChanged(this, null, null, null);
		}
		IComponentChangeService GetIComponentChangeService() {
			if(Site == null) return null;
			return Site.GetService(typeof(IComponentChangeService)) as IComponentChangeService;
		}
		#endregion
		void OnHtmlTemplateChanged() {
			Window?.ViewInfo?.OnTemplateChanged();
			OnPropertiesChanged();
		}
		protected virtual void OnPropertiesChanged() {
			FireChanging();
			FireChanged();
			Window?.UpdateLayout();
		}
		#region Window
		protected HtmlContentWindow Window { get { return window; } }
		protected HtmlContentWindow GetWindow(IWin32Window owner) {
			if(window == null)
				window = CreateWindow(owner);
			return window;
		}
		protected virtual HtmlContentWindow CreateWindow(IWin32Window owner) {
			var result = new HtmlContentWindow(this);
			result.Create(owner);
			return result;
		}
		/// <summary>
		/// Before the window exists, disable requests are queued and applied when the root is next
		/// calculated. Enabling an element always removes it from the queue; only disabling is
		/// queued, and duplicates collapse in the set.
		/// </summary>
		protected void SetEnabledState(string elementID, bool isEnabled) {
			if(isEnabled)
				disabledElementsQueue.Remove(elementID);
			if(Window != null) {
				Window.SetEnabledState(elementID, isEnabled);
				return;
			}
			if(!isEnabled)
				disabledElementsQueue.Add(elementID);
		}
		/// <summary>
		/// The queue is cleared after one pass, so IDs that match no element are dropped.
		/// </summary>
		void EnsureEnabledState(DxHtmlElement root) {
			if(disabledElementsQueue.Count > 0) {
				root.ForEach(x => { x.Disabled = true; }, x => disabledElementsQueue.Contains(x.Id));
				disabledElementsQueue.Clear();
			}
		}
		public Size CalcBestSize(IWin32Window owner, int maxWidth) {
			return GetWindow(owner).CalcBestSize(maxWidth);
		}
		public void Show(IWin32Window owner, Rectangle bounds) {
			GetWindow(owner).Show(bounds);
		}
		public DialogResult ShowDialog(IWin32Window owner, Rectangle bounds) {
			return GetWindow(owner).ShowDialog(bounds);
		}
		public void Hide() {
			if(Window != null)
				Window.Hide();
		}
		/// <summary>
		/// The field is cleared even if Closing cancels the close, so the next Show creates a new
		/// window while the old one may stay alive.
		/// </summary>
		public void Close() {
			if(window != null)
				window.Close();
			window = null;
		}
		public void Close(DialogResult result) {
			if(window != null)
				window.Close(result);
			window = null;
		}
		public void Activate() {
			if(Window != null)
				Window.Activate();
		}
		#endregion
		#region Events
		private static readonly object
			elementLoad = new object(),
			elementMouseDown = new object(),
			elementMouseUp = new object(),
			elementMouseMove = new object(),
			elementMouseOver = new object(),
			elementMouseOut = new object(),
			elementMouseClick = new object(),
			elementMouseDoubleClick = new object(),
			hidden = new object(),
			closing = new object(),
			closed = new object(),
			customDisplayText = new object(),
			customizeTemplate = new object()
		;
		#region ElementEvents
		[
		 DXCategory(CategoryName.Events),
		 Description("") 
	   ]
		public event DxHtmlElementEventHandler ElementLoad {
			add { Events.AddHandler(elementLoad, value); }
			remove { Events.RemoveHandler(elementLoad, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a mouse button is pressed over an HTML element.")   
	   ]
		public event DxHtmlElementMouseEventHandler ElementMouseDown {
			add { Events.AddHandler(elementMouseDown, value); }
			remove { Events.RemoveHandler(elementMouseDown, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a mouse button pressed over an HTML element is released.")   
	   ]
		public event DxHtmlElementMouseEventHandler ElementMouseUp {
			add { Events.AddHandler(elementMouseUp, value); }
			remove { Events.RemoveHandler(elementMouseUp, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a mouse pointer moves while over an HTML element.")   
	   ]
		public event DxHtmlElementMouseEventHandler ElementMouseMove {
			add { Events.AddHandler(elementMouseMove, value); }
			remove { Events.RemoveHandler(elementMouseMove, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a mouse pointer enters the bounds of an HTML element.")   
	   ]
		public event DxHtmlElementMouseEventHandler ElementMouseOver {
			add { Events.AddHandler(elementMouseOver, value); }
			remove { Events.RemoveHandler(elementMouseOver, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a mouse pointer leaves the bounds of an HTML element.")   
	   ]
		public event DxHtmlElementMouseEventHandler ElementMouseOut {
			add { Events.AddHandler(elementMouseOut, value); }
			remove { Events.RemoveHandler(elementMouseOut, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a user clicks any HTML element.")   
		]
		public event DxHtmlElementMouseEventHandler ElementMouseClick {
			add { Events.AddHandler(elementMouseClick, value); }
			remove { Events.RemoveHandler(elementMouseClick, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Occurs when a user double-clicks any HTML element.")   
		]
		public event DxHtmlElementMouseEventHandler ElementMouseDoubleClick {
			add { Events.AddHandler(elementMouseDoubleClick, value); }
			remove { Events.RemoveHandler(elementMouseDoubleClick, value); }
		}
		#endregion ElementEvents
		[
		 DXCategory(CategoryName.Events),
		 Description("Fires when a window is hidden.")   
		]
		public event EventHandler Hidden {
			add { Events.AddHandler(hidden, value); }
			remove { Events.RemoveHandler(hidden, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Fires when the window is about to be closed. Allows you to cancel the close operation.")   
		]
		public event CancelEventHandler Closing {
			add { Events.AddHandler(closing, value); }
			remove { Events.RemoveHandler(closing, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Fires after the window is closed. This is a notification event.")   
		]
		public event EventHandler Closed {
			add { Events.AddHandler(closed, value); }
			remove { Events.RemoveHandler(closed, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Allows you to specify custom display text for bound field values.")   
		]
		public event CustomDisplayTextEventHandler CustomDisplayText {
			add { Events.AddHandler(customDisplayText, value); }
			remove { Events.RemoveHandler(customDisplayText, value); }
		}
		[
		 DXCategory(CategoryName.Events),
		 Description("Fires before a popup is shown on-screen and allows you to modify the HTML-CSS template of this HtmlContentPopup component.")  
		]
		public event DxHtmlElementEventHandler CustomizeTemplate {
			add { Events.AddHandler(customizeTemplate, value); }
			remove { Events.RemoveHandler(customizeTemplate, value); }
		}
		protected void RaiseElementLoad(DxHtmlElementEventArgs e) {
			var handler = (DxHtmlElementEventHandler)Events[elementLoad];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseDown(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseDown];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseUp(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseUp];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseMove(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseMove];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseOver(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseOver];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseOut(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseOut];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseClick(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseClick];
			if(handler != null) handler(this, e);
		}
		protected void RaiseElementMouseDoubleClick(DxHtmlElementMouseEventArgs e) {
			var handler = (DxHtmlElementMouseEventHandler)Events[elementMouseDoubleClick];
			if(handler != null) handler(this, e);
		}
		protected void RaiseHidden() {
			var handler = (EventHandler)Events[hidden];
			if(handler != null) handler(this, EventArgs.Empty);
		}
		protected void RaiseClosed() {
			var handler = (EventHandler)Events[closed];
			if(handler != null) handler(this, EventArgs.Empty);
		}
		protected bool RaiseClosing() {
			var handler = (CancelEventHandler)Events[closing];
			var ce = new CancelEventArgs();
			if(handler != null) handler(this, ce);
			return !ce.Cancel;
		}
		protected void RaiseCustomDisplayText(HtmlContentCustomDisplayTextEventArgs args) {
			var handler = (CustomDisplayTextEventHandler)Events[customDisplayText];
			if(handler != null) handler(this, args);
		}
		protected virtual void RaiseCustomizeTemplate(DxHtmlRootElement root) {
			var handler = (DxHtmlElementEventHandler)Events[customizeTemplate];
			if(handler != null) handler(this, new DxHtmlElementEventArgs(root, root));
		}
		#endregion
		#region IDxHtmlDesignerDataProvider
		object IDxHtmlDesignerDataProvider.GetHtmlImages() { return HtmlImages; }
		string[] IDxHtmlDesignerDataProvider.GetFields() { return null; }
		#endregion
		public void UpdateLayout() {
			Window?.UpdateLayout();
		}
		#region HtmlContentPopupWindow
		[DXHelpExclude(true)]
		public partial class HtmlContentWindow : DevExpress.Utils.DirectXPaint.DirectComposition.DirectXLayeredWindow, IHtmlContentControl, IDxHtmlClient, ISupportLookAndFeel {
			DxHtmlContext contextCore;
			const int maskEXNODIRECT = 0x200000; 
			/// <summary>
			/// The helpers are created in this order because each receives this window and may read
			/// what was created before it; the context is created last.
			/// </summary>
			public HtmlContentWindow(HtmlContentPopup owner) {
				this.Popup = owner;
				Data = CreateContentPresenterData();
				ViewInfo = CreateViewInfo();
				Handler = CreateHandler();
				contextCore = CreateHtmlContext();
				Size = new Size(100, 100);
			}
			#region Destruction
			/// <summary>
			/// The timer is detached before disposal, so a pending tick cannot reach a disposed
			/// window.
			/// </summary>
			protected override void OnDisposing() {
				Data.ReleaseData();
				if(ViewInfo.Root != null)
					ViewInfo.Root.Release();
				if(autoHideTimer != null) {
					autoHideTimer.Tick -= OnAutoHide;
					autoHideTimer.Dispose();
				}
				autoHideTimer = null;
				base.OnDisposing();
			}
			#endregion
			protected virtual Helpers.ContentPresenterData CreateContentPresenterData() { return new Helpers.ContentPresenterData(this); }
			protected virtual HtmlContentWindowViewInfo CreateViewInfo() { return new HtmlContentWindowViewInfo(this); }
			protected virtual HtmlContentWindowHandler CreateHandler() { return new HtmlContentWindowHandler(this); }
			protected virtual ContentWindowHtmlContext CreateHtmlContext() { return new ContentWindowHtmlContext(this); }
			#region WndProc
			/// <summary>
			/// Raw mouse and activation messages go to the HTML handler first, and base processing
			/// always runs afterwards. Double-click messages get no extra handling, so they do not
			/// raise a second mouse-down.
			/// </summary>
			protected override void WndProc(ref Message m) {
				switch(m.Msg) {
					case 0x0201:
						Handler.OnMouseDown(GetMouseEventArgs(m, MouseButtons.Left));
						break;
					case 0x0204:
						Handler.OnMouseDown(GetMouseEventArgs(m, MouseButtons.Right));
						break;
					case 0x0207:
						Handler.OnMouseDown(GetMouseEventArgs(m, MouseButtons.Middle));
						break;
					case 0x0202:
						Handler.OnMouseUp(GetMouseEventArgs(m, MouseButtons.Left));
						break;
					case 0x0205:
						Handler.OnMouseUp(GetMouseEventArgs(m, MouseButtons.Right));
						break;
					case 0x0208:
						Handler.OnMouseUp(GetMouseEventArgs(m, MouseButtons.Middle));
						break;
					case 0x0200:
						MouseEventArgs e = GetMouseEventArgs(m);
						Handler.OnMouseMove(e);
						ShowToolTip(e.Location);
						break;
					case 0x02a3:
						Handler.OnMouseLeave();
						HideToolTip();
						break;
					case 0x0006:
						// A WA_INACTIVE wParam (0) means the window lost activation; a non-modal
						// popup then hides itself.
						bool active = NativeMethods.GetInt(m.WParam) > 0;
						if(!active) OnDeativate();
						break;
					case 0x0203: 
					case 0x0206: 
						break;
				}
				base.WndProc(ref m);
			}
			MouseEventArgs GetMouseEventArgs(Message m, MouseButtons buttons = MouseButtons.None) {
				if(buttons == MouseButtons.None) {
					// For mouse moves the button state comes from the wParam key flags; only the
					// left (0x0001) and right (0x0002) bits are mapped.
					int wparam = NativeMethods.GetInt(m.WParam);
					if((wparam & 0x0001) != 0) buttons |= MouseButtons.Left;
					if((wparam & 0x0002) != 0) buttons |= MouseButtons.Right;
				}
				var pos = NativeMethods.GetPoint(m.LParam);
				return new MouseEventArgs(buttons, 1, pos.X, pos.Y, 0);
			}
			protected override void NCHitTest(ref Message m) {
				// Every point reports HTCLIENT (1), so the whole window surface gets client mouse
				// messages.
				m.Result = new IntPtr(1);
			}
			protected override CreateParams CreateParams {
				get {
					CreateParams ret = base.CreateParams;
					if(UseDirectXPaint)
						ret.ExStyle = maskEXNODIRECT;
					return ret;
				}
			}
			#endregion
			protected internal ScaleHelper ScaleDpiCore { get { return ScaleDpi; } }
			protected internal Control GetOwnerControl() { return CheckOwner(); }
			protected virtual bool ShouldActivateOnShown { get { return true; } }
			protected internal HtmlContentPopup Popup { get; private set; }
			protected Helpers.ContentPresenterData Data { get; private set; }
			protected internal HtmlContentWindowViewInfo ViewInfo { get; private set; }
			protected internal void SetEnabledState(string elementID, bool isEnabled) {
				var el = ViewInfo.Root.FindElementById(elementID);
				if (el != null) el.Disabled = !isEnabled;
			}
			protected internal HtmlContentWindowHandler Handler { get; private set; }
			ToolTipController ToolTipController { get { return Popup?.ToolTipController ?? ToolTipController.DefaultController; } }
			protected virtual void OnDeativate() {
				if(!ShownAsModalWindow)
					Hide();
			}
			protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
				base.SetBoundsCore(x, y, width, height, specified);
				if((specified & (BoundsSpecified.Size)) != 0) {
					Handler.OnResize();
				}
			}
			protected override void OnDpiChanged() {
				base.OnDpiChanged();
				ViewInfo?.OnLayoutChanged();
			}
			protected override void OnHidden() {
				HideToolTip();
				// Modal windows are destroyed on hide by default (CanDestroyOnHidden falls back to
				// isModal), while popups are kept unless DestroyOnHide was set. If Closing is
				// cancelled, the window stays undisposed and Hidden is not raised.
				if(Popup.CanDestroyOnHidden(ShownAsModalWindow)) {
					if(!Popup.RaiseClosing()) return;
					Dispose();
					Popup.RaiseClosed();
				} else {
					// A window that is kept alive drops hover and pressed states and relayouts, so
					// the next Show starts fresh.
					if(ViewInfo != null) {
						if(ViewInfo.Root != null) ViewInfo.Root.ResetDynamicState();
						ViewInfo.OnLayoutChanged();
					}
					Popup.RaiseHidden();
				}
			}
			public void Show(Rectangle bounds) {
				if(Popup.CanHideAutomatically()) {
					autoHideTimer = autoHideTimer ?? new Timer();
					autoHideTimer.Tag = GetAutoHiddenPopupInitialMouseArea();
					EnsureAutoHideTimer(Popup.AutoHidingDelay);
				}
				ShowCore(bounds);
			}
			internal void UpdateLayout() {
				ViewInfo.OnLayoutChanged();
				if(IsVisible) Update();
			}
			#region ToolTipHelper
			Point GetAutoHiddenPopupInitialMouseArea() { return Control.MousePosition; }
			void ShowToolTip(Point pt) {
				if(ToolTipController == null || contextCore == null || ViewInfo?.Root == null) return;
				var info = GetToolTipInfo(pt);
				ToolTipController.ShowHint(info);
			}
			ToolTipControlInfo GetToolTipInfo(Point pt) {
				var info = contextCore.GetToolTipInfo(ViewInfo.Root, pt);
				var args = new ToolTipControllerGetActiveObjectInfoEventArgs(null, ToolTipController.ActiveObject, info, pt);
				((IToolTipControllerInternal)ToolTipController)?.RequestActiveObjectInfo(args);
				return args.Info;
			}
			void HideToolTip() {
				if(CanHideToolTip()) ToolTipController.HideHint();
			}
			/// <summary>
			/// The Tick handler is removed before it is added, so repeated calls never attach
			/// OnAutoHide twice.
			/// </summary>
			void EnsureAutoHideTimer(int interval) {
				autoHideTimer.Tick -= OnAutoHide;
				autoHideTimer.Stop();
				autoHideTimer.Interval = interval;
				autoHideTimer.Tick += OnAutoHide;
				autoHideTimer.Start();
			}
			void OnAutoHide(object sender, EventArgs e) {
				// While the pointer stays inside the system hover rectangle around the position
				// recorded at Show, hiding is pushed back by AutoHidingProlongationDelay each
				// tick.
				if(ShouldProlongAutoHiding((Point)autoHideTimer.Tag)) {
					autoHideTimer.Interval = Popup.AutoHidingProlongationDelay;
				} else {
					autoHideTimer.Tick -= OnAutoHide;
					autoHideTimer.Stop();
					QueueHiding();
				}
			}
			bool ShouldProlongAutoHiding(Point initialMousePos) {
				var mpos = Control.MousePosition;
				// The movement is compared per axis. With a 4x4 hover size, a move of (3, 2)
				// prolongs the timer, while (4, 0) lets the popup hide.
				var diff = new Size(Math.Abs(mpos.X - initialMousePos.X), Math.Abs(mpos.Y - initialMousePos.Y));
				var mouseHoverSize = SystemInformation.MouseHoverSize;
				return diff.Width < mouseHoverSize.Width && diff.Height < mouseHoverSize.Height;
			}
			Timer autoHideTimer;
			/// <summary>
			/// Mouse movement restarts the full AutoHidingDelay, but only while the timer is
			/// running; a popup that was shown without auto-hide is left alone.
			/// </summary>
			internal virtual void PostponeAutoHiding() {
				if(autoHideTimer != null && autoHideTimer.Enabled) {
					EnsureAutoHideTimer(Popup.AutoHidingDelay);
				}
			}
			/// <summary>
			/// When there is a container, the hide is posted through BeginInvoke so that it runs
			/// after the current mouse or timer handler returns. With no container it runs at once.
			/// </summary>
			internal void QueueHiding() {
				var container = Popup.ContainerControl;
				if(container != null)
					container.BeginInvoke(new Action(base.Hide));
				else
					base.Hide();
			}
			#endregion
			/// <summary>
			/// UpdateDataSource runs before WasShown is set, so the first show never reports a
			/// redraw and takes the else branch, which shows first and then updates.
			/// </summary>
			void ShowCore(Rectangle bounds) {
				bool shouldRedraw = UpdateDataSource(Popup.GetDataContext());
				WasShown = true;
				this.Size = bounds.Size;
				// After a data change on an already shown window, the new frame is painted and
				// presented before the window is shown again, so the old content does not flash.
				if(shouldRedraw) {
					Update();
					if(DirectXEnabled) DirectXProvider.DirectXPaint?.Present();
					Show(bounds.Location);
				} else {
					Show(bounds.Location);
					Update();
				}
				// Deactivation suppression is turned on only for the Activate call and is always
				// turned off again in finally.
				if(ShouldActivateOnShown)
					try {
						XtraForm.SuppressDeactivation = true;
						this.Activate();
					} finally {
						XtraForm.SuppressDeactivation = false;
					}
			}
			/// <summary>
			/// Nothing is painted until the window has been shown once; this prevents drawing
			/// before the bounds and data are set.
			/// </summary>
			protected override void UpdateCore() {
				if(WasShown)
					base.UpdateCore();
			}
			bool WasShown = false;
			/// <summary>
			/// When the current source is a BindingSource and the new one is not, the
			/// BindingSource's inner DataSource is compared instead, so rebinding the same
			/// underlying object does not count as a change. The method returns true only when the
			/// source changed on a window that was already shown.
			/// </summary>
			internal bool UpdateDataSource(object newDataSource) {
				object oldDataSource = Data.DataSource;
				if(oldDataSource is BindingSource && !(newDataSource is BindingSource))
					oldDataSource = ((BindingSource)oldDataSource).DataSource;
				if(!object.Equals(oldDataSource, newDataSource)) {
					Data.DataSource = newDataSource;
					ViewInfo.OnLayoutChanged();
					if(WasShown)
						return true;
				}
				return false;
			}
			WindowShowDialogHelper showDialogHelper;
			WindowShowDialogHelper ShowDialogHelper { get { return showDialogHelper = showDialogHelper ?? new WindowShowDialogHelper(this); } }
			int modalLock = 0;
			/// <summary>
			/// modalLock counts nested ShowDialog calls. The finally block restores the count even
			/// when the loop throws, so ShownAsModalWindow cannot stay stuck at true.
			/// </summary>
			public DialogResult ShowDialog(Rectangle bounds) {
				try {
					modalLock++;
					DialogResult = DialogResult.None;
					ShowDialogHelper.ShowDialog(() => ShowCore(bounds));
					// After the loop ends because of a deferred Close, the window may still be
					// visible; hiding it goes through OnHidden, which decides whether to dispose.
					if(IsVisible)
						Hide();
					return DialogResult;
				} finally {
					modalLock--;
				}
			}
			internal bool IsWindowClosingDelayed = false;
			protected bool ShownAsModalWindow { get { return modalLock > 0; } }
			public DialogResult DialogResult { get; set; }
			public void Activate() {
				NativeMethods.SetForegroundWindow(this.Handle);
			}
			public virtual void Close() {
				// Handlers may cancel; in that case neither the flag nor DialogResult changes.
				if(!Popup.RaiseClosing()) return;
				if(ShownAsModalWindow) {
					// While modal, the window is not disposed right here; the flag makes the
					// message loop exit, and ShowDialog then hides the window.
					IsWindowClosingDelayed = true;
				} else CloseCore();
			}
			public void Close(DialogResult result) {
				if(!Popup.RaiseClosing()) return;
				if(ShownAsModalWindow) {
					DialogResult = result;
					IsWindowClosingDelayed = true;
				} else CloseCore();
			}
			protected internal void CloseCore() {
				Hide();
				Dispose();
				Popup.RaiseClosed();
				IsWindowClosingDelayed = false;
			}
			#region Background rendering
			protected override void DrawCore(GraphicsCache cache) {
				using(GraphicsCacheDxHtmlWrapper wrapperCache = new GraphicsCacheDxHtmlWrapper(cache, LookAndFeel)) {
					ViewInfo.Calculate(wrapperCache);
					ViewInfo.Root.Draw(wrapperCache);
				}
			}
			protected override void UpdateLayeredWindowCore(Action<IntPtr> updateBackBufferCallback) {
				if(DirectXEnabled) {
					using(GraphicsCache cache = new GraphicsCache((Graphics)null, ScaleDpi)) {
						try {
							var res = DirectXProvider.BeginDraw(cache);
							// An unchanged frame skips drawing, and the finally block still calls
							// EndDraw.
							if(res == RenderOperationState.NotChanged)
								return;
							DirectXProvider.DirectXPaint?.Clear(Color.Transparent);
							cache.ClipInfo.Initialize(cache);
							OnBeforeDraw(cache);
							DrawCore(cache);
						} catch(COMException exc) {
							// Device-loss errors recreate the device and drop this frame; any
							// other COM error is rethrown after EndDraw.
							if(DirectXProvider.ShouldRecreateDevice(exc.ErrorCode))
								DirectXProvider.RecreateDirectXDevice();
							else
								throw;
						} finally {
							DirectXProvider.EndDraw();
						}
					}
				} else
					base.UpdateLayeredWindowCore(updateBackBufferCallback);
			}
			#endregion Background rendering
			[SecuritySafeCritical]
			protected override void DrawToBackBufferCore(Graphics g) {
				g.Clear(Color.Transparent);
				Size sz = GetSafeSize();
				// The scene is drawn twice: once into a 32bpp bitmap through Graphics, and once
				// through the same bitmap's HDC. The byte loop below merges the two passes.
				using(var image = new Bitmap(sz.Width, sz.Height)) {
					using(Graphics gr = Graphics.FromImage(image)) {
						using(var cache2 = new GraphicsCache(gr, ScaleDpi)) {
							OnBeforeDraw(cache2);
							DrawCore(cache2);
						}
						BitmapData bmd = image.LockBits(new Rectangle(Point.Empty, image.Size), ImageLockMode.ReadWrite,
							System.Drawing.Imaging.PixelFormat.Format32bppArgb);
						// Stride already covers row padding, so Stride * Height is the full locked
						// buffer; the same count is reused for the second lock, which has the same
						// size and format.
						int bytesCount = bmd.Stride * bmd.Height;
						var arr = new byte[bytesCount];
						System.Runtime.InteropServices.Marshal.Copy(bmd.Scan0, arr, 0, bytesCount);
						image.UnlockBits(bmd);
						// The second pass draws into the same bitmap, so the copy in arr has to be
						// taken and the bits unlocked before this call.
						var hdc = gr.GetHdc();
						using(var g2 = Graphics.FromHdc(hdc))
						using(var cache2 = new GraphicsCache(g2, ScaleDpi)) {
							OnBeforeDraw(cache2);
							DrawCore(cache2);
						}
						// The HDC must be released before LockBits is called again on the image.
						gr.ReleaseHdc(hdc);
						bmd = image.LockBits(new Rectangle(Point.Empty, image.Size), ImageLockMode.ReadWrite,
							System.Drawing.Imaging.PixelFormat.Format32bppArgb);
						var arrWithText = new byte[bytesCount];
						System.Runtime.InteropServices.Marshal.Copy(bmd.Scan0, arrWithText, 0, bytesCount);
						// Keeps the second pass (drawn through the HDC) only where the first pass
						// left a fully opaque pixel; elsewhere the first pass's four bytes are
						// restored. For example, a pixel whose alpha was 128 in the first pass is
						// taken whole from the first pass.
						for(int i = 3; i < arrWithText.Length; i += 4) {
							if(arr[i] != 255) {
								arrWithText[i] = arr[i];
								arrWithText[i - 1] = arr[i - 1];
								arrWithText[i - 2] = arr[i - 2];
								arrWithText[i - 3] = arr[i - 3];
							}
						}
						System.Runtime.InteropServices.Marshal.Copy(arrWithText, 0, bmd.Scan0, bytesCount);
						image.UnlockBits(bmd);
						g.DrawImage(image, GetPaintOffset());
					}
				}
			}
			protected override void UpdateDirectXLayeredWindow(DevExpress.Utils.DirectXPaint.DirectXPaint dxPaint) { }
			bool allowUseDirectXPaint = true;
			protected override bool UseDirectXPaint {
				get {
					if(!allowUseDirectXPaint) return false;
					return Popup.GetUseDirectXPaint();
				}
			}
			protected override void InitializeDirectX() {
				base.InitializeDirectX();
				// If DirectX was requested but the provider failed to enable, the handle is
				// recreated with DirectX turned off for good in this window. This is done only
				// once a real size is known.
				if(UseDirectXPaint && !DirectXProvider.Enabled) {
					if(Size.Width > 0 && Size.Height > 0) DisableDirectXPaint();
				}
			}
			void DisableDirectXPaint() {
				allowUseDirectXPaint = false;
				if(IsCreated)
					this.DestroyHandle();
				this.CreateHandle(CreateParams);
			}
			#region ContentPresenter members
			[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public bool IsTemplateEditing { get; set; }
			/// <summary>
			/// A single args instance is reused for every field lookup, so handlers must not keep a
			/// reference to it.
			/// </summary>
			readonly HtmlContentCustomDisplayTextEventArgs args = new HtmlContentCustomDisplayTextEventArgs();
			object IDxHtmlClient.GetValue(string fieldName, DxHtmlElementBase element) {
				return Data.GetRowValue(fieldName);
			}
			string IDxHtmlClient.GetDisplayValue(string fieldName, DxHtmlElementBase element) {
				// While the template is being edited, field names are displayed in place of
				// values, and CustomDisplayText is not raised.
				if(IsTemplateEditing) return fieldName;
				object rowValue;
				string displayText = Data.GetRowValueDisplayText(fieldName, out rowValue);
				args.SetArgs(fieldName, rowValue, displayText);
				Popup.RaiseCustomDisplayText(args);
				return args.DisplayText;
			}
			object IDxHtmlClient.GetImage(string imageId, bool field, DxHtmlElementBase element) {
				if(field)
					return IsTemplateEditing ? null : Data.GetRowValue(imageId);
				return HtmlImageCollectionHelper.GetImageObject(Popup.HtmlImages, imageId);
			}
			DxHtmlRootElement IDxHtmlClient.Element { get { return ViewInfo.Root; } }
			public UserLookAndFeel LookAndFeel {
				get {
					var owner = Popup.ContainerControl as ISupportLookAndFeel;
					var personalUserLook = owner?.LookAndFeel;
					return personalUserLook != null && !personalUserLook.UseDefaultLookAndFeel ? personalUserLook.ActiveLookAndFeel : UserLookAndFeel.Default;
				}
			}
			bool ISupportLookAndFeel.IgnoreChildren { get { return true; } }
			bool IHtmlContentControl.AutoScroll {
				get { return true; }
			}
			AppearanceObject IHtmlContentControl.Appearance {
				get { return Popup.Appearance; }
			}
			AppearanceDefault defaultAppearance = new AppearanceDefault();
			AppearanceDefault IHtmlContentControl.DefaultAppearance {
				get { return defaultAppearance; }
			}
			ScaleHelper IHtmlContentControl.ScaleDPI {
				get { return ScaleDpi; }
			}
			bool IHtmlContentControl.IsRightToLeft {
				get { return Popup.ContainerControl != null && WindowsFormsSettings.GetIsRightToLeft(Popup.ContainerControl); }
			}
			bool IHtmlContentControl.IsDesignMode {
				get { return Popup.IsDesignMode; }
			}
			string IHtmlContentControl.Template {
				get { return Popup.HtmlTemplate.Template; }
			}
			string IHtmlContentControl.Styles {
				get { return Popup.HtmlTemplate.Styles; }
			}
			DxHtmlContext IHtmlContentControl.Context {
				get { return contextCore; }
			}
			BindingContext IHtmlContentControl.BindingContext {
				get { return Popup.BindingContext; }
			}
			Helpers.ContentPresenterData IHtmlContentControl.Data {
				get { return Data; }
			}
			Cursor IHtmlContentControl.Cursor {
				get { return Cursor; }
				set { Cursor = value; }
			}
			internal Cursor Cursor {
				get { return Cursor.Current; }
				set { Cursor.Current = value; }
			}
			HtmlContentControlScrollInfo IHtmlContentControl.ScrollInfo {
				get { return null; }
			}
			bool IHtmlContentControl.Enabled {
				get { return true; }
			}
			void IHtmlContentControl.Invalidate(Rectangle rect, bool recalculate) {
				ViewInfo.Root?.LayoutChanged(DxHtmlLayoutChangeActions.SizeChanged);
				Invalidate();
			}
			void IHtmlContentControl.Invalidate(bool recalculate) {
				ViewInfo.Root?.LayoutChanged(DxHtmlLayoutChangeActions.SizeChanged);
				Invalidate();
			}
			void IHtmlContentControl.Invalidate(DxHtmlLayoutChangeActions changes) {
				ViewInfo.Root?.LayoutChanged(changes);
				Invalidate();
			}
			#endregion ContentPresenter members
			internal Size CalcBestSize(int maxWidth) {
				var dataSource = Popup.GetDataContext();
				Data.DataSource = dataSource;
				return ViewInfo.CalcBestSize(maxWidth);
			}
			internal void UpdateDpiScaleFactorByOwner(Size ownerDpi) {
				UpdateDpiScaleHelper(ownerDpi);
			}
		}
		#endregion HtmlContentPopupWindow
		#region HtmlContentWindowViewInfo
		[DXHelpExclude(true)]
		public class HtmlContentWindowViewInfo {
			bool isTemplateCustomizationPerformed = false;
			bool templateIsDirty = true;
			readonly CssParser styleParser = new CssParser();
			#region Construction
			public HtmlContentWindowViewInfo(HtmlContentWindow owner) {
				this.Window = owner;
				IsDirty = true;
			}
			#endregion
			protected HtmlContentWindow Window { get; private set; }
			protected internal DxHtmlRootElement Root { get; set; }
			public Size Calculate(GraphicsCacheDxHtmlWrapper cache) {
				return Calculate(cache, Window.Size);
			}
			protected internal void OnLayoutChanged() {
				IsDirty = true;
				isTemplateCustomizationPerformed = false;
			}
			protected internal void OnTemplateChanged() {
				templateIsDirty = true;
			}
			Size CachedBestSize { get; set; }
			/// <summary>
			/// While the view is clean, the cached size is returned without any work. The template
			/// is parsed again only when it changed or there is no root yet. Queued disabled states
			/// are applied before CustomizeTemplate, so handlers see them.
			/// </summary>
			protected Size Calculate(GraphicsCacheDxHtmlWrapper cache, Size containerSize) {
				if (!IsDirty) return CachedBestSize;
				if(Root == null || templateIsDirty)
					Root = CreateHtmlElement(Window.Popup.HtmlTemplate);
				Window.Popup.EnsureEnabledState(Root);
				// CustomizeTemplate fires once per layout invalidation, not once per paint.
				if(!isTemplateCustomizationPerformed) {
					Window.Popup.RaiseCustomizeTemplate(Root);
					isTemplateCustomizationPerformed = true;
				}
				UserLookAndFeel userLookAndFeel = Window.LookAndFeel;
				Skin skin = SkinManager.Default.GetSkin(SkinProductId.Editors, userLookAndFeel);
				Color color = skin.GetSystemColor(SystemColors.ControlText);
				Size size = Root.Calc(cache, Point.Empty, containerSize, Window.Popup.Appearance.Font, color);
				IsDirty = false;
				templateIsDirty = false;
				CachedBestSize = size; 
				return size;
			}
			DxHtmlRootElement CreateHtmlElement(HtmlTemplate template) {
				var root = ((IHtmlContentControl)Window).Context.Get(template.Template, styleParser.Parse(template.Styles), Window);
				return root;
			}
			public Size CalcBestSize(int maxWidth) {
				var owner = Window.GetOwnerControl();
				using(var g = owner.CreateGraphics()) {
					var sh = ScaleHelper.CreateScaleHelperByDPI(owner);
					// The window's DPI is aligned with the owner before measuring, so the computed
					// size matches the scale the owner will display it at.
					Window.UpdateDpiScaleFactorByOwner(new Size(sh.ScaleDpi, sh.ScaleDpi));
					using(var cache = new DevExpress.Utils.Drawing.GraphicsCache(g, sh)) {
						var directX = ((IDirectXClient)Window).DirectXProvider;
						if (directX.Enabled)
							cache.EnableDirectXPaint(directX.DirectXPaint);
						using(var wrapperCache = new GraphicsCacheDxHtmlWrapper(cache, Window.LookAndFeel)) {
							// A height of 10000 acts as an effectively unbounded height, so only
							// the width limits the measured layout.
							return Calculate(wrapperCache, new Size(maxWidth, 10000));
						}
					}
				}
			}
			public bool IsDirty { get; set; }
		}
		#endregion HtmlContentWindowViewInfo
		#region HtmlContentWindowHandler
		[DXHelpExclude(true)]
		public class HtmlContentWindowHandler {
			protected readonly HtmlContentWindow
									Window;
			#region Construction
			public HtmlContentWindowHandler(HtmlContentWindow window) {
				this.Window = window;
			}
			#endregion
			IHtmlContentControl Client { get { return Window; } }
			DxHtmlContext Context { get { return Client.Context; } }
			DxHtmlRootElement Root { get { return Client.Element; } }
			protected HtmlContentPopup Popup { get { return Window.Popup; } }
			#region Methods
			public void OnResize() {
				Context.OnResize(Root);
			}
			public void OnMouseMove(MouseEventArgs e) {
				Context.OnMouseMove(Root, e);
			}
			public void OnMouseDown(MouseEventArgs e) {
				Context.OnMouseDown(Root, e);
			}
			public void OnMouseUp(MouseEventArgs e) {
				Context.OnMouseUp(Root, e);
			}
			public void OnMouseLeave() {
				Context.OnMouseLeave();
			}
			#endregion
		}
		#endregion HtmlContentWindowHandler
		#region ContentWindowHtmlContext
		[DXHelpExclude(true)]
		public class ContentWindowHtmlContext : DxHtmlContext {
			public ContentWindowHtmlContext(HtmlContentWindow window) {
				this.Window = window;
			}
			protected HtmlContentWindow Window { get; private set; }
			protected override object GetContainerCore() {
				return DxHtmlBinderHelper.FindContainer(Window.GetOwnerControl());
			}
			protected override object SenderCore { get { return Window.Popup; } }
			protected override void SetCursor(DxHtmlElementBase element) {
				Window.Cursor = this.GetCursor(element);
			}
			protected override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseDown(e);
				Window.Invalidate();
			}
			protected override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseMove(e);
				Window.PostponeAutoHiding();
			}
			protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseOut(e);
				Window.Invalidate();
			}
			protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseOver(e);
				Window.Invalidate();
			}
			protected override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseUp(e);
				Window.Invalidate();
			}
			protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseClick(e);
				// The hover state is cleared before hiding, so elements do not stay highlighted
				// when the popup is shown again.
				if(Window.Popup.CanHideOnElementClick()) {
					if (Window.Handler != null) Window.Handler.OnMouseLeave();
					Window.QueueHiding();
				}
			}
			protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) {
				Window.Popup.RaiseElementMouseDoubleClick(e);
				Window.Update();
			}
			protected override void RaiseBlurCore(DxHtmlElementEventArgs e) { }
			protected override void RaiseFocusCore(DxHtmlElementEventArgs e) { }
			protected override void RaiseLoadCore(DxHtmlElementEventArgs e) {
				Window.Popup.RaiseElementLoad(e);
			}
			protected override void OnInvalidatedCallback(DxHtmlRootElement root) {
				Window.ViewInfo.IsDirty = true;
			}
			public override ISkinProvider SkinProvider {
				get { return ((ISupportLookAndFeel)Window).LookAndFeel; }
			}
			/// <summary>
			/// This dereferences ContainerControl directly, unlike
			/// IHtmlContentControl.IsRightToLeft, which checks for null first.
			/// </summary>
			public override bool GetRightToLeft() {
				return Window.Popup.ContainerControl.IsRightToLeft();
			}
		}
		#endregion ContentWindowHtmlContext
		#region WindowShowDialogHelper
		[DXHelpExclude(true)]
		sealed class WindowShowDialogHelper {
			readonly List<IntPtr> DisableWindows;
			readonly HtmlContentWindow Owner;
			public WindowShowDialogHelper(HtmlContentWindow window) {
				this.Owner = window;
				this.DisableWindows = new List<IntPtr>();
			}
			void RunMessageLoop() {
				NativeMethods.NativeMessage msg = new NativeMethods.NativeMessage();
				try {
					while(true) {
						// The last argument is PM_REMOVE, so each peeked message is taken off the
						// queue and dispatched here instead of by the outer loop.
						if(NativeMethods.PeekMessage(ref msg, IntPtr.Zero, 0x0, 0x0, 1)) {
							NativeMethods.TranslateMessage(ref msg);
							NativeMethods.DispatchMessage(ref msg);
							// The loop exits once the window is hidden or a Close was deferred
							// while modal. The exit is checked after every dispatched message, so
							// a Close called from a click handler ends the loop right away.
							if(!Owner.IsVisible || Owner.IsWindowClosingDelayed)
								break;
						} else {
							if(!Owner.IsVisible || Owner.IsWindowClosingDelayed)
								break;
							// Blocks until a new message arrives instead of spinning when the
							// queue is empty.
							NativeMethods.WaitMessage();
						}
					}
				}
				catch { throw; }
			}
		}
		#endregion WindowShowDialogHelper
	}
}
#endif
