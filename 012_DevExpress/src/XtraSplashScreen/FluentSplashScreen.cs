/*
 * A splash form that draws a title, subtitle, two footers, a logo and a loading indicator over a
 * skin-colored or acrylic background, painting with DirectX or with double-buffered GDI+ as
 * decided when its handle is created. Its view info, painter, animator, DirectX provider and
 * options are each created lazily on first access, and the animator is recreated after being reset
 * to null. Changes to FluentSplashScreenOptions come back through InvalidateOwner, which marks the
 * layout stale, can drop the animator, and invalidates the form. Options passed in before the
 * options object exists are queued and applied on first access.
 */
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Animation;
using DevExpress.Utils.Colors;
using DevExpress.Utils.Diagnostics;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DirectXPaint.DirectComposition;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Gesture;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraSplashForm;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen {
	public class FluentSplashScreen : SplashFormBase, IDirectXClient, ISupportDirectComposition, IDirectCompositionLayerAlphaProvider {
		/// <summary>
		/// SetWindowPos flags that keep the current size and position, so only the z-order changes.
		/// </summary>
		const int SWP_NOSIZE = 0x0001;
		const int SWP_NOMOVE = 0x0002;
		FluentSplashScreenViewInfo viewInfo;
		FluentSplashScreenPainter painter;
		FluentLoadingAnimator animator;
		DefaultBoolean useDirectXPaint;
		DirectXProvider directXProvider;
		FluentSplashScreenOptions optionsCore;
		/// <summary>
		/// Holds options given to Initialize before optionsCore exists; the Options getter applies
		/// them once and clears this field.
		/// </summary>
		FluentSplashScreenOptions ownerOptionsQueued;
		/// <summary>
		/// Starts true; ResetCompositionSettings clears it and PrepareForComposition sets it again
		/// outside design mode.
		/// </summary>
		bool useDirectComposition = true;
		public FluentSplashScreen() {
			InitializeComponent();
		}
		protected internal FluentSplashScreenViewInfo ViewInfo {
			get {
				if(viewInfo == null) {
					viewInfo = CreateViewInfo();
				}
				return viewInfo;
			}
		}
		protected virtual FluentSplashScreenViewInfo CreateViewInfo() {
			return new FluentSplashScreenViewInfo(this);
		}
		protected internal FluentSplashScreenPainter Painter {
			get {
				if(painter == null) {
					painter = CreatePainter();
				}
				return painter;
			}
		}
		protected virtual FluentSplashScreenPainter CreatePainter() {
			return new FluentSplashScreenPainter();
		}
		/// <summary>
		/// The indicator kind comes from Options.LoadingIndicatorType: Ring and Spinner render an
		/// SVG resource with the current skin palette at the horizontal DPI scale, Dots uses a
		/// point animator with 4 points at a scaled spacing of 6 and scaled 8x8 size, and None
		/// wraps the spinner image in an empty animator. The Invalidate handler is attached once
		/// per created instance and detached in DisposeAnimator.
		/// </summary>
		protected internal FluentLoadingAnimator Animator {
			get {
				if(animator == null) {
					switch(Options.LoadingIndicatorType) {
						case FluentLoadingIndicatorType.Ring:
							animator = new FluentLoadingAnimator(
								SvgImage.FromResources("DevExpress.XtraEditors.SplashScreen.SVG.Ring.svg", typeof(FluentSplashScreen).Assembly)
									.Render(SvgPaletteHelper.GetSvgPalette(LookAndFeel, ObjectState.Normal), ScaleDPI.ScaleFactorHorz, DefaultBoolean.False, DefaultBoolean.Default));
							break;
						case FluentLoadingIndicatorType.Spinner:
							animator = new FluentLoadingAnimator(
								SvgImage.FromResources("DevExpress.XtraEditors.SplashScreen.SVG.Spinner.svg", typeof(FluentSplashScreen).Assembly)
									.Render(SvgPaletteHelper.GetSvgPalette(LookAndFeel, ObjectState.Normal), ScaleDPI.ScaleFactorHorz, DefaultBoolean.False, DefaultBoolean.Default));
							break;
						case FluentLoadingIndicatorType.Dots:
							animator = new FluentPointAnimator(4, ScaleDPI.ScaleHorizontal(6), ScaleDPI.ScaleSize(new Size(8, 8)));
							break;
						case FluentLoadingIndicatorType.None:
							animator = new EmptyFluentLoadingAnimator(
									SvgImage.FromResources("DevExpress.XtraEditors.SplashScreen.SVG.Spinner.svg", typeof(FluentSplashScreen).Assembly)
										.Render(SvgPaletteHelper.GetSvgPalette(LookAndFeel, ObjectState.Normal), ScaleDPI.ScaleFactorHorz, DefaultBoolean.False, DefaultBoolean.Default));
							break;
					}
					animator.Invalidate += Animator_Invalidate;
				}
				return animator;
			}
		}
		/// <summary>
		/// Repaint requests from the animator are ignored when no indicator is shown.
		/// </summary>
		void Animator_Invalidate(object sender, EventArgs e) {
			if(Options.LoadingIndicatorType == FluentLoadingIndicatorType.None) return;
			Invalidate();
		}
		protected internal UserLookAndFeel LookAndFeel {
			get { return TargetLookAndFeel; }
		}
		void InitializeComponent() {
			this.SuspendLayout();
			this.AutoScaleDimensions = new SizeF(96F, 96F);
			this.AutoScaleMode = AutoScaleMode.Dpi;
			this.ClientSize = new Size(660, 360);
			this.ResumeLayout();
		}
		/// <summary>
		/// When DirectX paint is not used, GDI+ double buffering is turned on instead. With
		/// composition enabled, the back color is synced and the acrylic blur accent is applied
		/// with the acrylic color's ARGB value.
		/// </summary>
		protected override void OnHandleCreated(EventArgs e) {
			base.OnHandleCreated(e);
			if(GetUseDirectXPaint()) {
				InitializeDirectXProvider();
			}
			else {
				SetStyle(ControlStyles.OptimizedDoubleBuffer, true);
				SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.SupportsTransparentBackColor, true);
				DoubleBuffered = true;
			}
			if(DirectCompositionEnabled) {
				CheckCompositionBackColor();
				DWMProvider.SetWCA(Handle, DevExpress.Utils.AccentState.ACCENT_ENABLE_ACRYLICBLURBEHIND,
					DCompositionSettings.AcrylicColor.ToArgb());
			}
		}
		/// <summary>
		/// The animator is dropped so that the next Animator access renders the SVG again at the
		/// new scale factor.
		/// </summary>
		protected override void DoDpiChange(int deviceDpiOld, int deviceDpiNew) {
			base.DoDpiChange(deviceDpiOld, deviceDpiNew);
			DisposeAnimator();
		}
		/// <summary>
		/// Goes through the Animator property, so if no animator exists, one is created first and
		/// then disposed.
		/// </summary>
		internal void DisposeAnimator() {
			Animator.Invalidate -= Animator_Invalidate;
			Animator.Dispose();
			animator = null;
		}
		/// <summary>
		/// A new size makes the computed layout stale and must also reach the DirectX provider.
		/// </summary>
		protected override void OnSizeChanged(EventArgs e) {
			base.OnSizeChanged(e);
			ViewInfo.IsReady = false;
			DirectXProvider.OnSizeChanged();
		}
		protected override void OnTargetLookAndFeelStyleChanged() {
			base.OnTargetLookAndFeelStyleChanged();
			ViewInfo.IsReady = false;
			Invalidate();
		}
		/// <summary>
		/// Managed cleanup releases the provider, then the animator, then the options, before the
		/// base form.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if(!disposing) {
				base.Dispose(disposing);
				return;
			}
			DestroyDirectXProvider();
			DisposeAnimator();
			DisposeOptions();
			base.Dispose(disposing);
		}
		void DisposeOptions() {
			Options.Dispose();
			optionsCore = null;
		}
		protected override void OnClick(EventArgs e) {
			base.OnClick(e);
			Activate();
		}
		protected override void OnShown(EventArgs e) {
			base.OnShown(e);
			CheckZOrder();
		}
		/// <summary>
		/// Only when some form of the application is active does this raise the splash to the top
		/// of the z-order (IntPtr.Zero is HWND_TOP), without moving or resizing it.
		/// </summary>
		protected void CheckZOrder() {
			if(HasVisibleForms) {
				NativeMethods.SetWindowPos(Handle, IntPtr.Zero, 0, 0, 0, 0, SWP_NOSIZE | SWP_NOMOVE);
			}
		}
		bool HasVisibleForms { get { return Form.ActiveForm != null; } }
		/// <summary>
		/// When the parent form is maximized and the splash is not already topmost, TopMost is
		/// switched on and back off to lift the splash above the parent. It is also activated if
		/// its handle exists.
		/// </summary>
		protected internal override void OnParentInternalLoad() {
			base.OnParentInternalLoad();
			if(TopMost) return;
			Form f = Properties.ParentFormInternal;
			if(f != null && f.WindowState == FormWindowState.Maximized) {
				TopMost = true;
				if(IsHandleCreated)
					Activate();
				TopMost = false;
			}
		}
		/// <summary>
		/// Sealed so that subclasses customize drawing through PaintCore and DrawCore; the Paint
		/// event is raised after the splash content is drawn.
		/// </summary>
		protected sealed override void OnPaint(PaintEventArgs e) {
			PaintCore(e);
			RaisePaintEvent(this, e);
		}
		/// <summary>
		/// If BeginDraw returns Skip, nothing is drawn. The finally block still calls EndDraw, both
		/// when drawing is skipped and when DrawCore throws.
		/// </summary>
		protected virtual void PaintCore(PaintEventArgs e) {
			using(GraphicsCache cache = new GraphicsCache(e, ScaleDPI)) {
				try {
					var beginDrawResult = DirectXProvider.BeginDraw(cache);
					if(beginDrawResult == RenderOperationState.Skip) {
						return;
					}
					DrawCore(cache);
				}
				finally {
					DirectXProvider.EndDraw();
				}
			}
		}
		/// <summary>
		/// Layout is recalculated only when stale. The background fill is left out only when
		/// composition and DirectX paint are both in use.
		/// </summary>
		protected virtual void DrawCore(GraphicsCache cache) {
			if(!ViewInfo.IsReady) ViewInfo.Calculate(cache);
			if(!DirectCompositionEnabled || !GetUseDirectXPaint())
				cache.FillRectangle(GetSkinBackColor(), ClientRectangle);
			// Each default element drawer is bound to the same infoArgs. CustomDraw handlers see
			// these defaults before DefaultDraw is called.
			FluentSplashScreenCustomDrawEventArgs e = new FluentSplashScreenCustomDrawEventArgs(this, ViewInfo, cache, ClientRectangle);
			FluentSplashScreenObjectInfoArgs infoArgs = new FluentSplashScreenObjectInfoArgs(cache, ViewInfo);
			e.SetDefaultDrawMethods(() => Painter.DrawObject(infoArgs), () => Painter.DrawTitle(infoArgs),
				() => Painter.DrawSubTitle(infoArgs), () => Painter.DrawLeftFooter(infoArgs), () => Painter.DrawRightFooter(infoArgs),
					() => Painter.DrawLogo(infoArgs), () => Painter.DrawLoading(infoArgs));
			RaiseCustomDraw(e);
			e.DefaultDraw();
		}
		/// <summary>
		/// Left empty because the background is painted in DrawCore.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected sealed override void DrawBackground(PaintEventArgs e) {
		}
		/// <summary>
		/// Only when the provider ends up enabled are GDI+ double buffering and GDI-compatible
		/// fonts switched off; AllPaintingInWmPaint stays on.
		/// </summary>
		void InitializeDirectXProvider() {
			DirectXProvider.Initialize();
			if(DirectXProvider.Enabled) {
				DirectXProvider.UseGdiCompatibleFont = false;
				SetStyle(ControlStyles.OptimizedDoubleBuffer, false);
				SetStyle(ControlStyles.AllPaintingInWmPaint, true);
				DoubleBuffered = false;
			}
		}
		void DestroyDirectXProvider() {
			if(directXProvider != null) {
				directXProvider.Dispose();
				directXProvider = null;
			}
		}
		bool IDirectXClient.IsDesignMode { get { return DesignMode; } }
		DefaultBoolean UseDirectXPaint {
			get { return useDirectXPaint; }
			set {
				if(UseDirectXPaint == value) return;
				useDirectXPaint = value;
			}
		}
		/// <summary>
		/// An explicit False always wins, and otherwise composition forces DirectX. Default then
		/// defers to the provider's own setting. For example, Default with composition off and the
		/// provider not set to False gives true.
		/// </summary>
		protected virtual bool GetUseDirectXPaint() {
			if(UseDirectXPaint == DefaultBoolean.False) return false;
			if(UseDirectComposition) return true;
			if(UseDirectXPaint == DefaultBoolean.Default) return DirectXProvider.UseDirectXPaint != DefaultBoolean.False;
			return UseDirectXPaint == DefaultBoolean.True;
		}
		/// <summary>
		/// Through the interface only an explicit True reads as true; Default reads as false.
		/// </summary>
		bool IDirectXClient.UseDirectXPaint {
			get { return UseDirectXPaint == DefaultBoolean.True; }
			set { UseDirectXPaint = value ? DefaultBoolean.True : DefaultBoolean.False; }
		}
		Control IDirectXClient.Control {
			get { return this; }
		}
		/// <summary>
		/// Created on first use, which can happen before the handle exists, for example from
		/// OnSizeChanged.
		/// </summary>
		protected DirectXProvider DirectXProvider {
			get {
				if(directXProvider == null) {
					directXProvider = new DirectXProvider(this);
				}
				return directXProvider;
			}
		}
		DirectXProvider IDirectXClient.DirectXProvider { get { return DirectXProvider; } }
		DirectXScroller IDirectXClient.GetDirectXScroller() { return null; }
		void IDirectXClient.GdipInvalidate() { Invalidate(); }
		void IDirectXClient.RecreateHandle() { RecreateHandle(); }
		void IDirectXClient.OnDirectXPaintDisabled() { }
		void IDirectXClient.OnDirectXPaintEnabled() { }
		void IDirectXClient.ReleaseDirectXResources() {}
		void IDirectXClient.ProcessDirectXPaint(PaintEventArgs args) {
			PaintCore(args);
		}
		Size IDirectXClient.ClientSize {
			get { return ClientSize; }
			set { ClientSize = value; }
		}
		bool IDirectXClient.IsHandleCreated { get { return IsHandleCreated; } }
		Graphics IDirectXClient.CreateGraphics() { return CreateGraphics(); }
		#region DirectComposition
		/// <summary>
		/// Design mode turns composition off whatever the field holds.
		/// </summary>
		protected internal virtual bool UseDirectComposition { get { return useDirectComposition && !DesignMode; } }
		/// <summary>
		/// Also requires an enabled DirectX provider and acrylic support in Windows. The
		/// interface's CompositionEnabled leaves out the provider check.
		/// </summary>
		protected internal bool DirectCompositionEnabled {
			get { return UseDirectComposition && DirectXProvider.Enabled && DCompositionSettings.IsWindowsSupportsAcrylic; }
		}
		void ISupportDirectComposition.PrepareForComposition() {
			if(DesignMode) return;
			useDirectComposition = true;
		}
		void ISupportDirectComposition.ResetCompositionSettings() {
			useDirectComposition = false;
			this.BackColor = Color.Empty;
			this.CompositionBackColor = Color.Empty;
		}
		Color CompositionBackColor { get; set; }
		void ISupportDirectComposition.SetBackColor(Color formTransparencyKey) {
			if(!DesignMode) {
				CompositionBackColor = formTransparencyKey;
				CheckCompositionBackColor();
			}
		}
		/// <summary>
		/// Does nothing in design mode or before the handle exists. Without an enabled provider,
		/// the back color is only cleared when composition is requested. Otherwise the back color
		/// and TransparencyKey are set to the same key color, so that color shows through.
		/// </summary>
		void CheckCompositionBackColor() {
			if(DesignMode || !IsHandleCreated) return;
			if(!DirectXProvider.Enabled) {
				if(UseDirectComposition)
					((Control)this).BackColor = Color.Empty;
				return;
			}
			((Control)this).BackColor = DCompositionSettings.CompositionFormTransparencyKey;
			TransparencyKey = DCompositionSettings.CompositionFormTransparencyKey;
		}
		bool ISupportDirectComposition.CompositionEnabled {
			get { return UseDirectComposition && DCompositionSettings.IsWindowsSupportsAcrylic; }
		}
		IDCompositionVisual ISupportDirectComposition.Visual { get; set; }
		IDCompositionVisual ISupportDirectComposition.RootVisual { get; set; }

		/// <summary>
		/// Adds the opacity to the acrylic color's alpha and caps the sum at 255. For example, an
		/// opacity of 50 with an alpha of 200 gives 250, while 100 with 200 gives 300, which is
		/// capped to 255.
		/// </summary>
		int IDirectCompositionLayerAlphaProvider.LayerAlpha { get { return Math.Min(255, Options.Opacity + DCompositionSettings.AcrylicColor.A); } }
		#endregion
		Color ISupportDirectComposition.GetSkinBackColor() {
			return GetSkinBackColor();
		}
		/// <summary>
		/// OpacityColor falls back to black when unset, so the skin's primary fill color is used
		/// only when OpacityColor was set to Color.Empty.
		/// </summary>
		Color GetSkinBackColor() {
			if(Options.OpacityColor != Color.Empty) return Options.OpacityColor;
			return DXSkinColorHelper.GetDXSkinColor(DXSkinColors.FillColors.Primary, LookAndFeel);
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public FluentSplashScreenOptions Options {
			get {
				if(optionsCore == null) {
					optionsCore = CreateFluentSplashScreenOptions();
					if(ownerOptionsQueued != null) {
						optionsCore.BeginUpdate();
						optionsCore.Assign(ownerOptionsQueued);
						optionsCore.CancelUpdate();
						ownerOptionsQueued = null;
					}
				}
				return optionsCore;
			}
		}
		/// <summary>
		/// If options already exist, the assignment is marshaled to the form's thread through
		/// Invoke, which needs the window handle. Otherwise the options are queued for the Options
		/// getter.
		/// </summary>
		internal void Initialize(FluentSplashScreenOptions ownerOptions) {
			if(optionsCore != null) {
				Invoke(new Action(() => {
					optionsCore.Assign(ownerOptions);
				}));
			}
			else
				ownerOptionsQueued = ownerOptions;
		}
		protected virtual FluentSplashScreenOptions CreateFluentSplashScreenOptions() {
			return new FluentSplashScreenOptions(this);
		}
		/// <summary>
		/// Serves as both the key in the Events list and the lock object for every CustomDraw
		/// subscription and lookup.
		/// </summary>
		static readonly object customDraw = new object();
		public virtual event EventHandler<FluentSplashScreenCustomDrawEventArgs> CustomDraw {
			add {
				lock(customDraw) {
					Events.AddHandler(customDraw, value);
				}
			}
			remove {
				lock(customDraw) {
					Events.RemoveHandler(customDraw, value);
				}
			}
		}
		/// <summary>
		/// Adds the handler directly under the same lock as the event accessor.
		/// </summary>
		internal void Initialize(EventHandler<FluentSplashScreenCustomDrawEventArgs> handler) {
			lock(customDraw) { Events.AddHandler(customDraw, handler); }
		}
		/// <summary>
		/// The handler is read under the lock but invoked outside it, so handlers run without
		/// holding customDraw.
		/// </summary>
		internal virtual void RaiseCustomDraw(FluentSplashScreenCustomDrawEventArgs args) {
			EventHandler<FluentSplashScreenCustomDrawEventArgs> handler;
			lock(customDraw) {
				handler = Events[customDraw] as EventHandler<FluentSplashScreenCustomDrawEventArgs>;
			}
			if(handler != null) {
				handler(this, args);
			}
		}
		/// <summary>
		/// Commands of other enum types are handled only by the base class. SetOptions expects a
		/// FluentSplashScreenOptions argument, and SubscribeToCustomDrawEvent expects a matching
		/// handler; the casts throw on anything else.
		/// </summary>
		public override void ProcessCommand(Enum cmd, object arg) {
			base.ProcessCommand(cmd, arg);
			if(cmd.GetType() != typeof(FluentSplashScreenCommand)) {
				return;
			}
			switch((FluentSplashScreenCommand)cmd) {
				case FluentSplashScreenCommand.SetOptions:
					Options.Assign((FluentSplashScreenOptions)arg);
					break;
				case FluentSplashScreenCommand.SubscribeToCustomDrawEvent:
					lock(customDraw) {
						Events.AddHandler(customDraw, ((EventHandler<FluentSplashScreenCustomDrawEventArgs>)arg));
					}
					break;
			}
		}
	}
	/// <summary>
	/// Holds the splash texts, appearances, logo, opacity, opacity color and indicator type. When
	/// an owner is set, it pushes changes to that owner as relayouts, animator rebuilds or plain
	/// repaints.
	/// </summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class FluentSplashScreenOptions : IDisposable {
		/// <summary>
		/// Null for options made with the parameterless constructor, such as Default; their changes
		/// repaint nothing.
		/// </summary>
		readonly FluentSplashScreen owner;
		bool isDisposing = false;
		internal const int DefaultOpacity = 50;
		/// <summary>
		/// The nullable backing fields use null to mean "not set". Getters fall back to the
		/// defaults, and Assign copies only values that were set.
		/// </summary>
		int? opacity;
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceObject AppearanceTitle { get; } = new AppearanceObject();
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceObject AppearanceSubtitle { get; } = new AppearanceObject();
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceObject AppearanceLeftFooter { get; } = new AppearanceObject();
		public AppearanceObject AppearanceRightFooter { get; } = new AppearanceObject();
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ImageOptions LogoImageOptions { get; } = new ImageOptions();
		public FluentSplashScreenOptions() { }
		/// <summary>
		/// Only owned options listen to appearance and logo changes, and any such change triggers a
		/// relayout.
		/// </summary>
		internal FluentSplashScreenOptions(FluentSplashScreen owner) {
			this.owner = owner;
			LogoImageOptions.Changed += OnOptionsChanged;
			AppearanceTitle.Changed += OnOptionsChanged;
			AppearanceLeftFooter.Changed += OnOptionsChanged;
			AppearanceRightFooter.Changed += OnOptionsChanged;
			AppearanceSubtitle.Changed += OnOptionsChanged;
		}
		/// <summary>
		/// The isDisposing flag makes OnDisposing run once even if Dispose is called again.
		/// </summary>
		public void Dispose() {
			if(!isDisposing) {
				isDisposing = true;
				OnDisposing();
			}
			GC.SuppressFinalize(this);
		}
		/// <summary>
		/// Each child object is unsubscribed before it is disposed.
		/// </summary>
		protected virtual void OnDisposing() {
			LogoImageOptions.Changed -= OnOptionsChanged;
			LogoImageOptions.Dispose();
			AppearanceTitle.Changed -= OnOptionsChanged;
			AppearanceTitle.Dispose();
			AppearanceLeftFooter.Changed -= OnOptionsChanged;
			AppearanceLeftFooter.Dispose();
			AppearanceRightFooter.Changed -= OnOptionsChanged;
			AppearanceRightFooter.Dispose();
			AppearanceSubtitle.Changed -= OnOptionsChanged;
			AppearanceSubtitle.Dispose();
		}
		void OnOptionsChanged(object sender, EventArgs e) {
			InvalidateOwner(true, false);
		}
		/// <summary>
		/// Does nothing without an owner or while updates are locked. updateViewInfo marks the
		/// layout stale, and updateLoadingImage drops the animator so that the next access builds
		/// it again.
		/// </summary>
		void InvalidateOwner(bool updateViewInfo = false, bool updateLoadingImage = false) {
			if(owner == null || IsLockUpdate) return;
			if(updateViewInfo) {
				owner.ViewInfo.IsReady = false;
			}
			if(updateLoadingImage) {
				owner.DisposeAnimator();
			}
			owner.Invalidate();
		}
		[DefaultValue(DefaultOpacity)]
		public int Opacity {
			get { return opacity ?? DefaultOpacity; }
			set {
				if(value < 0 || value > 255 || value == opacity) return;
				opacity = value;
				InvalidateOwner();
			}
		}
		internal static readonly Color DefaultOpacityColor = Color.Black;
		void ResetOpacityColor() {
			opacityColor = DefaultOpacityColor;
		}
		bool ShouldSerializeOpacityColor() {
			return opacityColor != DefaultOpacityColor;
		}
		Color? opacityColor;
		/// <summary>
		/// Changes cause a repaint without relayout; the form uses this color as its background
		/// fill.
		/// </summary>
		public Color OpacityColor {
			get { return opacityColor ?? DefaultOpacityColor; }
			set {
				if(opacityColor == value) return;
				opacityColor = value;
				InvalidateOwner();
			}
		}
		void ResetAppearanceTitle() {
			AppearanceTitle.Reset();
		}
		bool ShouldSerializeAppearanceTitle() {
			return AppearanceTitle.ShouldSerialize();
		}
		string title;
		/// <summary>
		/// Changing the text marks the layout stale before the repaint; the subtitle and footer
		/// setters below do the same.
		/// </summary>
		public string Title {
			get { return title; }
			set {
				if(title == value) return;
				title = value;
				InvalidateOwner(true);
			}
		}
		void ResetAppearanceSubtitle() {
			AppearanceSubtitle.Reset();
		}
		bool ShouldSerializeAppearanceSubtitle() {
			return AppearanceSubtitle.ShouldSerialize();
		}
		string subtitle;
		public string Subtitle {
			get { return subtitle; }
			set {
				if(subtitle == value) return;
				subtitle = value;
				InvalidateOwner(true);
			}
		}
		void ResetAppearanceLeftFooter() {
			AppearanceLeftFooter.Reset();
		}
		bool ShouldSerializeAppearanceLeftFooter() {
			return AppearanceLeftFooter.ShouldSerialize();
		}
		string leftFooter;
		public string LeftFooter {
			get { return leftFooter; }
			set {
				if(leftFooter == value) return;
				leftFooter = value;
				InvalidateOwner(true);
			}
		}
		void ResetAppearanceRightFooter() {
			AppearanceRightFooter.Reset();
		}
		bool ShouldSerializeAppearanceRightFooter() {
			return AppearanceRightFooter.ShouldSerialize();
		}
		string rightFooter;
		public string RightFooter {
			get { return rightFooter; }
			set {
				if(rightFooter == value) return;
				rightFooter = value;
				InvalidateOwner(true);
			}
		}
		internal const FluentLoadingIndicatorType DefaultLoadingIndicatorType = FluentLoadingIndicatorType.Dots;
		[DefaultValue(DefaultLoadingIndicatorType)]
		public FluentLoadingIndicatorType LoadingIndicatorType {
			get { return loadingIndicatorType ?? DefaultLoadingIndicatorType; }
			set {
				if(loadingIndicatorType == value) return;
				loadingIndicatorType = value;
				InvalidateOwner(true, true);
			}
		}
		FluentLoadingIndicatorType? loadingIndicatorType;
		/// <summary>
		/// BeginUpdate increments the counter. EndUpdate decrements it and invalidates the owner
		/// once, with relayout, when it reaches zero. CancelUpdate decrements without invalidating.
		/// </summary>
		int updateLockCounter = 0;
		bool IsLockUpdate { get { return updateLockCounter != 0; } }
		internal void BeginUpdate() { updateLockCounter++; }
		internal void EndUpdate(bool updateLoadingImage) {
			if(--updateLockCounter == 0) {
				InvalidateOwner(true, updateLoadingImage);
			}
		}
		internal void CancelUpdate() { updateLockCounter--; }
		/// <summary>
		/// Copies only the values set in the source, so unset ones keep their current value. The
		/// animator is rebuilt only if the effective indicator type changes. For example, if
		/// nothing is set here, the type reads as the Dots default, and a source set to Dots causes
		/// no rebuild. The logo is copied only when the source's logo options would serialize.
		/// </summary>
		public void Assign(FluentSplashScreenOptions options) {
			BeginUpdate();
			bool updateLoadingIndicator = false;
			if(options.title != null) title = options.title;
			if(options.subtitle != null) subtitle = options.subtitle;
			if(options.leftFooter != null) leftFooter = options.leftFooter;
			if(options.rightFooter != null)rightFooter = options.rightFooter;
			if(options.opacity != null) opacity = options.opacity;
			if(options.opacityColor != null)opacityColor = options.opacityColor;
			if(options.loadingIndicatorType != null) {
				updateLoadingIndicator = LoadingIndicatorType != options.loadingIndicatorType;
				loadingIndicatorType = options.loadingIndicatorType;
			}
			if(options.LogoImageOptions.ShouldSerialize())
				LogoImageOptions.Assign(options.LogoImageOptions);
			AppearanceHelper.Apply(AppearanceTitle, options.AppearanceTitle);
			AppearanceHelper.Apply(AppearanceSubtitle, options.AppearanceSubtitle);
			AppearanceHelper.Apply(AppearanceLeftFooter, options.AppearanceLeftFooter);
			AppearanceHelper.Apply(AppearanceRightFooter, options.AppearanceRightFooter);
			// One invalidation for the whole assignment, unless an outer update lock is still
			// held.
			EndUpdate(updateLoadingIndicator);
		}
		/// <summary>
		/// A shared options instance with no owner, created on first access; changing it repaints
		/// no form.
		/// </summary>
		static FluentSplashScreenOptions _default = null;
		public static FluentSplashScreenOptions Default {
			get {
				if(_default == null) {
					_default = CreateDefaultOptions();
				}
				return _default;
			}
		}
		static FluentSplashScreenOptions CreateDefaultOptions() {
			return new FluentSplashScreenOptions();
		}
	}
}
