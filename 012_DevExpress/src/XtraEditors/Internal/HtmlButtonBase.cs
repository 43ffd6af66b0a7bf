/*
 * A WinForms button whose look comes from an HTML template and CSS stylesheet instead of fixed
 * painting. The control keeps an HtmlTemplate. Its nested view info lazily builds a root HTML
 * element from that template, or from embedded default assets when the template is empty, and
 * measures it for auto-sizing; the painter then draws it. Mouse and focus input goes through the
 * view info to a DxHtmlContext, which calls the overridable OnPart* hooks, while GetPartText and
 * GetPartImage feed bound fields. A template change drops the cached root element and parts map so
 * the next measure or paint rebuilds them.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Utils.Layout;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.XtraEditors.Design;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Html.ViewInfo;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Html.Painter;
using DevExpress.XtraEditors.Controls.Design;
using System.Drawing.Design;
using DevExpress.Utils.Drawing.Helpers;

namespace DevExpress.XtraEditors.Internal {
	[
	ToolboxItem(false),
	Designer("DevExpress.XtraEditors.Design.HtmlButtonBaseDesigner, " + AssemblyInfo.SRAssemblyEditorsDesign,
		typeof(System.ComponentModel.Design.IDesigner)),
	SmartTagAction(typeof(HtmlButtonActions), "HtmlTemplate", "Edit Html Template...", SmartTagActionType.CloseAfterExecute)
	]
	public class HtmlButtonBase : BaseStyleControl, ISupportDefaultDxHtmlContent, ISupportCustomDxHtmlPreview, ICustomDxHtmlPreview, IDxHtmlDesignerDataProvider {
		/// <summary>
		/// Cached answer to whether the parent is a layout panel or layout control; null means not
		/// yet computed, and OnParentChanged resets it.
		/// </summary>
		private bool? isInLayout;
		/// <summary>
		/// Becomes true once the control is handed out through ICustomDxHtmlPreview.Control and is
		/// not reset here; it makes unknown fields show placeholders instead of throwing.
		/// </summary>
		private bool isPreviewCore = false;
		/// <summary>
		/// Lazily loaded default template and styles; null means not yet loaded.
		/// </summary>
		private string defaultTemplateCore;
		private string defaultStyleCore;
		/// <summary>
		/// Prefix of the embedded resource names for the default HTML and CSS.
		/// </summary>
		const string AssetsRoot = "DevExpress.XtraEditors.HtmlEditors.Assets.";
		/// <summary>
		/// Runs once per type, before first use, so any template may use the dx-simple-button tag
		/// to place a skinned button element.
		/// </summary>
		static HtmlButtonBase() {
			DxHtmlDocument.Define<DXSimpleButton>("dx-simple-button");
		}
		/// <summary>
		/// Scaled default size cached on first read; Size.Empty means not computed yet.
		/// </summary>
		Size defSize = Size.Empty;
		/// <summary>
		/// The template comes from a virtual factory, so a derived override runs before the derived
		/// constructor body; subscribing to PropertyChanged makes template edits rebuild the HTML.
		/// </summary>
		protected HtmlButtonBase() {
			HtmlTemplate = CreateHtmlTemplate();
			if(HtmlTemplate != null) {
				HtmlTemplate.PropertyChanged += OnHtmlTemplateChanged;
			}
			SetStyle(ControlStyles.UserMouse | ControlStyles.SupportsTransparentBackColor | ControlStyles.AllPaintingInWmPaint, true);
		}
		/// <summary>
		/// Unsubscribes from the template before base disposal so the template no longer calls back
		/// into this control.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if(HtmlTemplate != null) {
				HtmlTemplate.PropertyChanged -= OnHtmlTemplateChanged;
			}
			base.Dispose(disposing);
		}
		protected virtual HtmlTemplate CreateHtmlTemplate() { return new HtmlTemplate(); }
		#region Default b/f properties
		/// <summary>
		/// Hidden from the property grid, IntelliSense and serialization; the behavior is the base
		/// one.
		/// </summary>
		[
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false)
		]
		public override Image BackgroundImage {
			get { return base.BackgroundImage; }
			set { base.BackgroundImage = value; }
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false)
		]
		public override ImageLayout BackgroundImageLayout {
			get { return base.BackgroundImageLayout; }
			set { base.BackgroundImageLayout = value; }
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false)
		]
		public override Cursor Cursor {
			get { return base.Cursor; }
			set { base.Cursor = value; }
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false),
		]
		public override BorderStyles BorderStyle {
			get { return base.BorderStyle; }
			set { base.BorderStyle = value; }
		}
		#endregion Default b/f properties
		#region AutoSize
		/// <summary>
		/// Re-exposed in the designer with default false; RefreshProperties.All makes the grid
		/// reread other properties that depend on auto-sizing.
		/// </summary>
		[RefreshProperties(RefreshProperties.All)]
		[DefaultValue(false)]
		[Browsable(true)]
		[EditorBrowsable(EditorBrowsableState.Always)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public override bool AutoSize {
			get { return base.AutoSize; }
			set {
				base.AutoSize = value;
			}
		}
		[RefreshProperties(RefreshProperties.All)]
		[DefaultValue(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override bool AutoSizeInLayoutControl {
			// The getter ignores the stored base value and reports true whenever either auto
			// dimension is active; the setter still stores the value and raises a property change.
			get { return IsAutoWidth || IsAutoHeight; }
			set {
				base.AutoSizeInLayoutControl = value;
				OnPropertiesChanged(true);
			}
		}
		#endregion AutoSize
		#region Text
		/// <summary>
		/// Shown as a smart tag field whose change refreshes the smart tag content.
		/// </summary>
		[SmartTagProperty("Text", "", SmartTagActionType.RefreshContentAfterChange)]
		public override string Text {
			get { return base.Text; }
			set { base.Text = value; }
		}
		#endregion Text
		protected override Size DefaultSize {
			// The 75 by 23 default is DPI-scaled, so at a factor of 2 it would be 150 by 46; after
			// the first read it is not recomputed.
			get { return defSize.IsEmpty ? defSize = ScaleSize(new Size(75, 23)) : defSize; }
		}
		/// <summary>
		/// When auto-sizing, the layout minimum is the whole best size. Otherwise only the width
		/// may shrink, down to a scaled 50, while the height stays the best height.
		/// </summary>
		protected override Size CalcSizeableMinSize() {
			if(AutoSizeInLayoutControl || IsAutoWidth || IsAutoHeight)
				return BaseCalcBestSize();
			return new Size(ScaleInteger(50), BaseCalcBestSize().Height);
		}
		/// <summary>
		/// Height is pinned to the best height; width is 0 unless auto width is on, in which case
		/// it is the best width.
		/// </summary>
		protected override Size CalcSizeableMaxSize() {
			Size size = BaseCalcBestSize();
			return new Size(IsAutoWidth ? size.Width: 0, size.Height);
		}
		public virtual Size CalcBestFit(Graphics g) {
			return ViewInfo.CalcBestFit(g);
		}
		/// <summary>
		/// Single hook for the base best size, shared by the sizeable min/max and CalcBestSize, so
		/// a derived class can change the measure in one place.
		/// </summary>
		protected virtual Size BaseCalcBestSize() {
			return base.CalcBestSize();
		}
		/// <summary>
		/// When the control has no scale helper of its own, falls back to the global DPI factor. A
		/// factor of exactly 1 keeps NoScale.
		/// </summary>
		protected override ScaleHelper GetScaleDpiCore() {
			ScaleHelper dpi = ScaleDPI;
			if(dpi == ScaleHelper.NoScale) {
				float scale = DevExpress.Skins.DpiProvider.Default.DpiScaleFactor;
				if(scale != 1) dpi = ScaleHelper.CreateScaleHelper(new SizeF(scale, scale));
			}
			return dpi;
		}
		/// <summary>
		/// Clamps the base best size to MinimumSize and MaximumSize, ignoring zero components.
		/// Example: best 120x30, MinimumSize 0x40, MaximumSize 100x0 gives 100x40.
		/// </summary>
		public override Size CalcBestSize() {
			Size size = BaseCalcBestSize();
			if(MinimumSize != Size.Empty) {
				if(MinimumSize.Width != 0)
					size.Width = Math.Max(size.Width, MinimumSize.Width);
				if(MinimumSize.Height != 0)
					size.Height = Math.Max(size.Height, MinimumSize.Height);
			}
			if(MaximumSize != Size.Empty) {
				if(MaximumSize.Width != 0)
					size.Width = Math.Min(size.Width, MaximumSize.Width);
				if(MaximumSize.Height != 0)
					size.Height = Math.Min(size.Height, MaximumSize.Height);
			}
			return size;
		}
		/// <summary>
		/// Measures the HTML for a given size on a temporary graphics from the view info. The
		/// finally block releases the graphics even if measuring throws. Without a view info it
		/// returns DefaultSize.
		/// </summary>
		protected virtual Size CalcBestSize(Size size) {
			if(ViewInfo == null) return DefaultSize;
			ViewInfo.UpdateBestFitAppearance();
			GraphicsInfo gInfo = ViewInfo.GInfo;
			gInfo.AddGraphics(null, GetScaleDpiCore());
			try {
				return HtmlButtonViewInfo.CalcBestFit(gInfo.Graphics, size);
			}
			finally {
				gInfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// Controls docked top or bottom keep the proposed width. Only positive limits apply, and
		/// minimums are applied after maximums, so a conflicting minimum wins: MaximumSize width 80
		/// with MinimumSize width 100 yields 100.
		/// </summary>
		public override Size GetPreferredSize(Size proposedSize) {
			Size size = CalcBestSize(proposedSize);
			if(this.Dock == DockStyle.Bottom || this.Dock == DockStyle.Top)
				size.Width = proposedSize.Width;
			if(MaximumSize.Width > 0) size.Width = Math.Min(size.Width, MaximumSize.Width);
			if(MinimumSize.Width > 0) size.Width = Math.Max(size.Width, MinimumSize.Width);
			if(MaximumSize.Height > 0) size.Height = Math.Min(size.Height, MaximumSize.Height);
			if(MinimumSize.Height > 0) size.Height = Math.Max(size.Height, MinimumSize.Height);
			return size;
		}
		/// <summary>
		/// Computed once per parent, since the type walk is reflective.
		/// </summary>
		protected internal virtual bool IsInLayoutControl {
			get {
				if(!isInLayout.HasValue) {
					if(Parent != null) {
						Type t = Parent.GetType();
						isInLayout = IsLayoutPanel(t) || IsLayoutControl(t);
					} else isInLayout = false;
				}
				return (bool)isInLayout;
			}
		}
		static bool IsLayoutPanel(Type type) {
			return typeof(XtraLayoutPanelBase).IsAssignableFrom(type);
		}
		/// <summary>
		/// Matches by type name on every base class up to Control, so any type named LayoutControl
		/// in the chain counts regardless of namespace.
		/// </summary>
		static bool IsLayoutControl(Type type) {
			while(type != null && type != typeof(Control)) {
				if(type.Name == "LayoutControl") return true;
				type = type.BaseType;
			}
			return false;
		}
		protected override void OnParentChanged(EventArgs e) {
			base.OnParentChanged(e);
			isInLayout = null;
		}
		/// <summary>
		/// Outside a layout control, and when self-sizing is allowed, a requested size is replaced
		/// by the preferred size if either dimension is automatic, so manual resizing cannot
		/// override auto-size.
		/// </summary>
		protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
			var size = new Size(width, height);
			if(!IsInLayoutControl && SelfSizingCore) {
				if(IsAutoWidth || IsAutoHeight) {
					size = GetPreferredSize(size);
				}
			}
			base.SetBoundsCore(x, y, size.Width, size.Height, specified);
		}
		/// <summary>
		/// Does nothing before the handle exists. With auto width the whole best size is used; with
		/// only auto height the height is measured for the current size. Inside a layout control
		/// the control does not resize itself: a height change only raises a sizeable change so the
		/// layout recomputes. A Fill-docked control keeps its size.
		/// </summary>
		protected virtual void AdjustSize() {
			if(!IsHandleCreated) return;
			Size size = Size;
			if(IsAutoWidth) size = CalcBestSize(); else {
				if(IsAutoHeight)
					size = CalcBestSize(Size);
			}
			if(IsInLayoutControl) {
				if(size.Height != this.Size.Height) {
					RaiseSizeableChanged();
				}
			}
			else {
				if(Size != size && this.Dock != DockStyle.Fill) {
					Size = size;
				}
			}
		}
		/// <summary>
		/// With a handle, the base change, relayout and repaint run inside a layout transaction
		/// when AutoSize is on. Without a handle, AdjustSizeCore is used, because AdjustSize
		/// returns early before handle creation. The layout is told either way.
		/// </summary>
		protected override void OnTextChanged(EventArgs e) {
			if(IsHandleCreated) {
				using(var helper = LayoutTransactionHelper.CreateLayoutTransactionIf(this, AutoSize, nameof(DevExpress.XtraEditors.LabelControl.Text))) {
					base.OnTextChanged(e);
					LayoutChanged();
					Invalidate();
				}
			}
			else {
				base.OnTextChanged(e);
				AdjustSizeCore();
			}
			RaiseSizeableChanged();
		}
		/// <summary>
		/// Reads the shared ShouldSelfSize setting for this control; when false, AdjustSizeCore and
		/// SetBoundsCore leave the size alone.
		/// </summary>
		bool SelfSizingCore => ControlCommonProperties.ShouldSelfSize.Get(this);
		/// <summary>
		/// Auto width takes PreferredSize; auto height alone keeps the width and lets
		/// GetPreferredSize set the height.
		/// </summary>
		protected virtual void AdjustSizeCore() {
			if(SelfSizingCore) {
				if(IsAutoWidth) Size = this.PreferredSize;
				else {
					if(IsAutoHeight)
						Size = GetPreferredSize(Size);
				}
			}
		}
		/// <summary>
		/// A toggled AutoSize goes through the properties-changed path, which ends in AdjustSize.
		/// </summary>
		protected override void OnAutoSizeChanged(EventArgs e) {
			base.OnAutoSizeChanged(e);
			OnPropertiesChanged(true);
		}
		/// <summary>
		/// After a DPI change the scaled HTML may measure differently, so an auto-sized control
		/// remeasures.
		/// </summary>
		protected override void DoDpiChangeAfterParent() {
			base.DoDpiChangeAfterParent();
			if(AutoSize) AdjustSize();
		}
		/// <summary>
		/// Every property change ends with a size adjustment so auto-sized controls track content.
		/// </summary>
		protected internal override void OnPropertiesChanged() {
			base.OnPropertiesChanged();
			AdjustSize();
		}
		/// <summary>
		/// Keyboard and focus cue changes can alter the HTML state, so layout is recomputed before
		/// the base handler runs.
		/// </summary>
		protected override void OnChangeUICues(UICuesEventArgs e) {
			this.LayoutChanged();
			base.OnChangeUICues(e);
		}
		/// <summary>
		/// By default the width follows AutoSize and the height is never automatic; derived
		/// controls override these to switch to wrap-and-grow-height sizing.
		/// </summary>
		protected virtual bool IsAutoWidth { get { return AutoSize; } }
		protected virtual bool IsAutoHeight { get { return false; } }
		#region ViewInfo methods
		/// <summary>
		/// Typed access to the view info created by CreateViewInfo.
		/// </summary>
		HtmlButtonBaseViewInfo HtmlButtonViewInfo {
			get { return (HtmlButtonBaseViewInfo)base.ViewInfo; }
		}
		/// <summary>
		/// The style is invalidated before base handling so the HTML restyles with the current
		/// skin. AutoSize is applied here because AdjustSize skipped it before the handle existed.
		/// </summary>
		protected override void OnHandleCreated(EventArgs e) {
			HtmlButtonViewInfo.UpdateRootElementStyle();
			base.OnHandleCreated(e);
			if(AutoSize) AdjustSize();
		}
		protected override void OnLookAndFeelChanged(object sender, EventArgs e) {
			base.OnLookAndFeelChanged(sender, e);
			HtmlButtonViewInfo.UpdateRootElementStyle();
		}
		/// <summary>
		/// Keeps the root element's disabled state in step so CSS disabled styles apply.
		/// </summary>
		protected override void OnEnabledChanged(EventArgs e) {
			base.OnEnabledChanged(e);
			HtmlButtonViewInfo.SetRootElementEnabled(Enabled);
		}
		protected override void OnGotFocus(EventArgs e) {
			HtmlButtonViewInfo.OnGotFocus();
			base.OnGotFocus(e);
		}
		protected override void OnLostFocus(EventArgs e) {
			HtmlButtonViewInfo.OnLostFocus();
			base.OnLostFocus(e);
		}
		/// <summary>
		/// Wrapping into DXMouseEventArgs lets the context's handlers mark the same args as Handled
		/// before the base handler sees them.
		/// </summary>
		protected override void OnMouseDown(MouseEventArgs e) {
			var args = DXMouseEventArgs.GetMouseArgs(e);
			HtmlButtonViewInfo.OnMouseDown(args);
			base.OnMouseDown(args);
		}
		protected override void OnMouseMove(MouseEventArgs e) {
			var args = DXMouseEventArgs.GetMouseArgs(e);
			HtmlButtonViewInfo.OnMouseMove(args);
			base.OnMouseMove(e);
		}
		protected override void OnMouseUp(MouseEventArgs e) {
			var args = DXMouseEventArgs.GetMouseArgs(e);
			HtmlButtonViewInfo.OnMouseUp(args);
			base.OnMouseUp(args);
		}
		/// <summary>
		/// For leave and enter, base handling runs first and the HTML is notified after.
		/// </summary>
		protected override void OnMouseLeave(EventArgs e) {
			base.OnMouseLeave(e);
			HtmlButtonViewInfo.OnMouseLeave(e);
		}
		protected override void OnMouseEnter(EventArgs e) {
			base.OnMouseEnter(e);
			HtmlButtonViewInfo.OnMouseEnter(e);
		}
		#endregion ViewInfo methods
		#region Html settings
		protected bool IsPreview => isPreviewCore;
		/// <summary>
		/// Virtual hooks for derived buttons. FindParts fills the parts map when a root element is
		/// built; CalcPartsVisibility runs before each calculation; CalcPartBounds defaults to
		/// empty.
		/// </summary>
		protected virtual void FindParts(Dictionary<object, DxHtmlElement> parts, DxHtmlRootElement root) { }
		protected virtual void CalcPartsVisibility(Dictionary<object, DxHtmlElement> parts) { }
		protected virtual Rectangle CalcPartBounds(Dictionary<object, DxHtmlElement> parts, object partKey) { return Rectangle.Empty; }
		/// <summary>
		/// The field "Text" binds to the control's Text. In preview any other field shows its name
		/// in braces, so "Caption" renders as {Caption}. Outside preview an unknown field throws,
		/// so derived classes must answer their own fields.
		/// </summary>
		protected virtual string GetPartText(string partName, DxHtmlElementBase element) {
			if(partName == "Text")
				 return Text;
			if(IsPreview) return "{" + partName + "}";
			throw new NotSupportedException();
		}
		/// <summary>
		/// No images by default: null in preview, otherwise NotSupportedException.
		/// </summary>
		protected virtual object GetPartImage(string partName, ObjectState state, DxHtmlElementBase element) {
			if(IsPreview) return null;
			throw new NotSupportedException();
		}
		/// <summary>
		/// Hooks return true when they handled the event; for mouse hooks the context then marks
		/// the mouse args as Handled.
		/// </summary>
		protected internal virtual bool OnGotFocus(Dictionary<object, DxHtmlElement> parts, DxHtmlRootElement root) { return false; }
		protected internal virtual bool OnLostFocus(Dictionary<object, DxHtmlElement> parts, DxHtmlRootElement root) { return false; }
		protected internal virtual bool OnPartLoad(DxHtmlElementEventArgs e) { return false; }
		protected internal virtual bool OnPartClick(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartDoubleClick(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartMouseDown(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartMouseUp(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartMouseMove(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartMouseOut(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartMouseOver(DxHtmlElementMouseEventArgs args) { return false; }
		protected internal virtual bool OnPartSetCursor(DxHtmlElementBase element) { return false; }
		/// <summary>
		/// Restyles the whole root element through the view info; nothing happens without a view
		/// info.
		/// </summary>
		protected void InvalidatePart(object part) {
			HtmlButtonBaseViewInfo v = (HtmlButtonBaseViewInfo)ViewInfo;
			if(v != null) v.UpdateRootElementStyle();
		}
		protected void InvalidatePartText(object part) {
			HtmlButtonBaseViewInfo v = (HtmlButtonBaseViewInfo)ViewInfo;
			if(v != null) v.InvalidatePartText(part);
		}
		protected void UpdatePartVisibility(object part) {
			HtmlButtonBaseViewInfo v = (HtmlButtonBaseViewInfo)ViewInfo;
			if(v != null) v.InvalidatePartVisibility();
		}
		/// <summary>
		/// Runs update on the element registered under the part key. It then either performs a full
		/// layout change, passing invalidateControl on, or only repaints. Without a view info or
		/// update delegate nothing happens.
		/// </summary>
		protected void UpdatePart(object part, System.Action<DxHtmlElement> update, bool invalidateControl = false, bool performLayoutChanged = false) {
			HtmlButtonBaseViewInfo v = (HtmlButtonBaseViewInfo)ViewInfo;
			if(v != null && update != null) {
				v.UpdatePart(part, update);
				if(performLayoutChanged) LayoutChangedCore(invalidateControl);
				else if(invalidateControl) Invalidate();
			}
		}
		[
		DXCategory("Layout"),
		Editor("DevExpress.XtraEditors.Design.HtmlContentEditor, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public HtmlTemplate HtmlTemplate { get; private set; }
		/// <summary>
		/// Designer serialization pair: the template is written only when it reports content. Reset
		/// empties both template and styles, which makes the Get*Actual methods fall back to the
		/// embedded defaults.
		/// </summary>
		protected bool ShouldSerializeHtmlTemplate() {
			return HtmlTemplate.ShouldSerialize();
		}
		protected void ResetHtmlTemplate() {
			HtmlTemplate.Set(string.Empty, string.Empty);
		}
		/// <summary>
		/// Drops the cached root element and parts so the next calculation rebuilds from the new
		/// template. Layout is skipped while loading, but the properties-changed path, and with it
		/// size adjustment, always runs.
		/// </summary>
		protected void OnHtmlTemplateChanged(object sender, PropertyChangedEventArgs e) {
			HtmlButtonBaseViewInfo v = (HtmlButtonBaseViewInfo)ViewInfo;
			if(v != null)
				v.OnResetTemplate();
			if(!IsLoading)
				LayoutChanged();
			OnPropertiesChanged();
		}
		/// <summary>
		/// Loaded once per instance from embedded assets; a null load result would be retried on
		/// each read.
		/// </summary>
		string DefaultTemplate { get { return defaultTemplateCore ?? (defaultTemplateCore = LoadDefaultTemplate()); } }
		string DefaultStyles { get { return defaultStyleCore ?? (defaultStyleCore = LoadDefaultStyles()); } }
		protected virtual string LoadDefaultTemplate() {
			return HtmlCssAssets.Load(typeof(HtmlButtonBase).Assembly, AssetsRoot + "HtmlButton.html");
		}
		protected virtual string LoadDefaultStyles() {
			return HtmlCssAssets.Load(typeof(HtmlButtonBase).Assembly, AssetsRoot + "HtmlButton.css");
		}
		/// <summary>
		/// A null or empty template or stylesheet falls back to the embedded default.
		/// </summary>
		protected virtual string GetActualTemplate() {
			if(!string.IsNullOrEmpty(HtmlTemplate.Template))
				return HtmlTemplate.Template;
			return DefaultTemplate;
		}
		protected virtual string GetActualStyles() {
			if(!string.IsNullOrEmpty(HtmlTemplate.Styles))
				return HtmlTemplate.Styles;
			return DefaultStyles;
		}
#pragma warning disable DX0025
		string ISupportDefaultDxHtmlContent.DefaultTemplate { get { return DefaultTemplate; } }
		string ISupportDefaultDxHtmlContent.DefaultStyles { get { return DefaultStyles; } }
#pragma warning restore DX0025
		#endregion Html settings
		/// <summary>
		/// Created on first use and kept for the control's life; derived classes supply their own
		/// via CreateContext.
		/// </summary>
		protected DxHtmlContext Context { get { return contextCore ?? (contextCore = CreateContext()); } }
		protected virtual DxHtmlContext CreateContext() {
			return new HtmlButtonBaseContext(this);
		}
		protected override BaseControlPainter CreatePainter() { return new HtmlButtonBasePainter(); }
		protected override BaseStyleControlViewInfo CreateViewInfo() {
			return new HtmlButtonBaseViewInfo(this);
		}
		DxHtmlContext contextCore;
		#region HtmlButtonBaseViewInfo
		/// <summary>
		/// Owns the root HTML element and the parts map keyed by derived-class part keys. It acts
		/// as the HTML client, resolving bound fields and images through the button.
		/// </summary>
		protected class HtmlButtonBaseViewInfo : BaseStyleControlViewInfo, IDxHtmlClient {
			DxHtmlRootElement rootElement;
			/// <summary>
			/// Read by UpdateObjectState to add the Pressed state.
			/// </summary>
			protected bool IsPressed, IsKeyPressed;
			Dictionary<object, DxHtmlElement> parts = new Dictionary<object, DxHtmlElement>();
			/// <summary>
			/// One parser shared by all instances.
			/// </summary>
			private static readonly CssParser customParser = new CssParser();
			public HtmlButtonBaseViewInfo(HtmlButtonBase owner) : base(owner) {
			}
			public override void Dispose() {
				OnResetTemplate();
				base.Dispose();
			}
			/// <summary>
			/// Clears the root element and parts together so parts never point into a discarded
			/// element tree.
			/// </summary>
			protected internal void OnResetTemplate() {
				rootElement = null;
				if(parts != null) {
					parts.Clear();
				}
			}
			public DxHtmlRootElement RootElement { get { return rootElement; } }
			HtmlButtonBase Button { get { return Owner as HtmlButtonBase; } }
			DxHtmlRootElement IDxHtmlClient.Element { get { return rootElement; } }
			/// <summary>
			/// Only field-bound images are resolved, through GetPartImage with the current state;
			/// images requested by id yield null.
			/// </summary>
			object IDxHtmlClient.GetImage(string imageIdOrFieldName, bool field, DxHtmlElementBase element) {
				if(!field) return null;
				return Button.GetPartImage(imageIdOrFieldName, State, element);
			}
			/// <summary>
			/// Display value and raw value both come from GetPartText, so a bound field sees the
			/// same string either way.
			/// </summary>
			string IDxHtmlClient.GetDisplayValue(string fieldName, DxHtmlElementBase element) {
				return Button.GetPartText(fieldName, element);
			}
			object IDxHtmlClient.GetValue(string fieldName, DxHtmlElementBase element) {
				return Button.GetPartText(fieldName, element);
			}
			/// <summary>
			/// Measures with unlimited width, unless auto height is on. In that case the current
			/// width (say 100) is the limit, and the text wraps to grow the height.
			/// </summary>
			public override Size CalcBestFit(Graphics g) {
				var size = new Size(Button?.Width ?? Bounds.Width, 0);
				int desiredWidth = int.MaxValue;
				if(Button != null) {
					if(Button.AutoSizeInLayoutControl ||Button.IsAutoWidth) desiredWidth = int.MaxValue;
					if(Button.IsAutoHeight)
						desiredWidth = size.Width;
				}
				return CalcRootElementBestFit(GInfo.Cache, new Size(desiredWidth, 0));
			}
			/// <summary>
			/// With auto height the element is laid out at the desired size; otherwise the best fit
			/// is taken at unlimited width.
			/// </summary>
			public virtual Size CalcBestFit(Graphics g, Size desiredSize) {
				if(Button != null && Button.IsAutoHeight) return CalcRootElement(GInfo.Cache, desiredSize);
				return CalcRootElementBestFit(GInfo.Cache, new Size(int.MaxValue, 0));
			}
			/// <summary>
			/// Each client-rect recalculation lays the HTML out at the full bounds size.
			/// </summary>
			protected override void CalcClientRect(Rectangle bounds) {
				base.CalcClientRect(bounds);
				CalcRootElement(GInfo.Cache, bounds.Size);
			}
			/// <summary>
			/// Builds the state from scratch: Selected when focused, Hot when the mouse is inside,
			/// Pressed when pressed inside or key-pressed while focused. Design mode forces Normal
			/// and a disabled control forces Disabled. Example: enabled, focused, mouse inside but
			/// not pressed gives Selected|Hot. Returns whether the state changed.
			/// </summary>
			protected override bool UpdateObjectState() {
				ObjectState oldState = State;
				ObjectState newState = ObjectState.Normal;
				Focused = OwnerControl.Focused;
				if(Focused)
					newState |= ObjectState.Selected;
				if(OwnerControl.IsDesignMode) newState = ObjectState.Normal;
				else {
					if(OwnerControl.Enabled) {
						bool mouseIn = Bounds.Contains(MousePosition);
						if(mouseIn) newState |= ObjectState.Hot;
						if(IsPressed && mouseIn) {
							newState |= ObjectState.Pressed;
						}
						if(IsKeyPressed && Focused) {
							newState |= ObjectState.Pressed;
						}
					} else
						newState = ObjectState.Disabled;
				}
				State = newState;
				return oldState != newState;
			}
			/// <summary>
			/// Only the fore color and font come from defaults; the back color is left empty for
			/// the HTML to paint.
			/// </summary>
			protected override DevExpress.Utils.AppearanceDefault CreateDefaultAppearance() {
				return new DevExpress.Utils.AppearanceDefault(GetForeColor(), Color.Empty, GetDefaultFont());
			}
			/// <summary>
			/// Uses the skin's button element color for the current state, or the system
			/// ControlText color when the skin lacks that element.
			/// </summary>
			protected virtual Color GetForeColor() {
				SkinElement button = CommonSkins.GetSkin(this.LookAndFeel)[CommonSkins.SkinButton];
				if(button != null) return button.GetForeColor(State, false);
				else return GetSystemColor(SystemColors.ControlText);
			}
			/// <summary>
			/// Builds the root lazily and measures its best size. An unlimited width in the result
			/// is replaced by the current bounds width so int.MaxValue never becomes a control
			/// size.
			/// </summary>
			Size CalcRootElementBestFit(GraphicsCache cache, Size size) {
				rootElement = rootElement ?? CreateRootElement();
				using(DXSimpleButtonGraphicsCache wrapper = CreateGraphicsCacheWrapper(cache)) {
					Button.CalcPartsVisibility(parts);
					var result = RootElement.ViewInfo.CalcBestSize(wrapper, Point.Empty, size, PaintAppearance.GetFont(), PaintAppearance.GetForeColor());
					if(result.Width == int.MaxValue) result.Width = Bounds.Width;
					return result;
				}
			}
			/// <summary>
			/// Builds the root lazily, syncs the disabled flag and part visibility, then lays out
			/// at the given size.
			/// </summary>
			Size CalcRootElement(GraphicsCache cache, Size size) {
				rootElement = rootElement ?? CreateRootElement();
				using(DXSimpleButtonGraphicsCache wrapper = CreateGraphicsCacheWrapper(cache)) {
					RootElement.Disabled = !Button.Enabled;
					Button.CalcPartsVisibility(parts);
					return RootElement.Calc(wrapper, Point.Empty, size, PaintAppearance.GetFont(), PaintAppearance.GetForeColor());
				}
			}
			/// <summary>
			/// Same layout on an existing wrapper, used during painting.
			/// </summary>
			Size CalcRootElement(GraphicsCacheDxHtmlWrapper cache, Size size) {
				rootElement = rootElement ?? CreateRootElement();
				RootElement.Disabled = !Button.Enabled;
				Button.CalcPartsVisibility(parts);
				return RootElement.Calc(cache, Point.Empty, size, PaintAppearance.GetFont(), PaintAppearance.GetForeColor());
			}
			protected internal virtual DXSimpleButtonGraphicsCache CreateGraphicsCacheWrapper(GraphicsCache cache) {
				return new DXSimpleButtonGraphicsCache(this,cache);
			}
			/// <summary>
			/// Parses the actual styles and gets a root element for the actual template from the
			/// context. FindParts then registers the new element's parts; stale parts are cleared
			/// only by OnResetTemplate.
			/// </summary>
			DxHtmlRootElement CreateRootElement() {
				CssStyleSheet styles = customParser.Parse(Button.GetActualStyles());
				DxHtmlRootElement newRootElem = Button.Context.Get(Button.GetActualTemplate(), styles, this);
				Button.FindParts(parts, newRootElem);
				return newRootElem;
			}
			/// <summary>
			/// The Set, Update and Invalidate helpers are no-ops until a root element exists.
			/// </summary>
			protected internal void SetRootElementEnabled(bool enabled) {
				if(RootElement != null)
					RootElement.Disabled = !enabled;
			}
			protected internal void UpdateRootElementTexts() {
				if(RootElement != null) RootElement.Invalidate(DxHtmlLayoutChangeActions.Text);
			}
			protected internal void UpdateRootElementStyle() {
				if(RootElement != null) RootElement.Invalidate(DxHtmlLayoutChangeActions.Style);
			}
			protected internal void InvalidatePart(object part) {
				if(RootElement != null) RootElement.Invalidate(DxHtmlLayoutChangeActions.Style);
			}
			protected internal void InvalidatePartText(object part) {
				if(RootElement != null) RootElement.Invalidate(DxHtmlLayoutChangeActions.Text);
			}
			protected internal void InvalidatePartVisibility() {
				Button.CalcPartsVisibility(parts);
			}
			/// <summary>
			/// A null key, unknown key or null update is ignored.
			/// </summary>
			protected internal void UpdatePart(object part, System.Action<DxHtmlElement> update) {
				DxHtmlElement elem;
				if(part != null && parts.TryGetValue(part, out elem) && elem != null && update != null)
					update(elem);
			}
			/// <summary>
			/// On focus the context is told before the hook; on blur the hook runs first and the
			/// context last, mirroring the order.
			/// </summary>
			internal void OnGotFocus() {
				Button.Context.OnGotFocus(RootElement);
				Button.OnGotFocus(parts, RootElement);
			}
			internal void OnLostFocus() {
				Button.OnLostFocus(parts, RootElement);
				Button.Context.OnLostFocus(RootElement);
			}
			internal void OnMouseDown(MouseEventArgs e) {
				Button.Context.OnMouseDown(RootElement, e);
			}
			internal void OnMouseMove(MouseEventArgs e) {
				Button.Context.OnMouseMove(RootElement, e);
			}
			internal void OnMouseUp(MouseEventArgs e) {
				Button.Context.OnMouseUp(RootElement, e);
			}
			/// <summary>
			/// Leaving forwards to the context; entering only repaints, and hover is handled
			/// through mouse moves.
			/// </summary>
			internal void OnMouseLeave (EventArgs e) {
				Button.Context.OnMouseLeave();
			}
			internal void OnMouseEnter(EventArgs e) {
				Button.Invalidate();
			}
			/// <summary>
			/// Lays out again only when the painted width differs from the laid-out width; a change
			/// in height alone keeps the current layout.
			/// </summary>
			protected internal virtual void CheckCalculateHtmlTemplate(GraphicsCacheDxHtmlWrapper cache, Rectangle bounds) {
				if(RootElement.ViewInfo.Bounds.Width != bounds.Width) {
					CalcRootElement(cache, bounds.Size);
				}
			}
		}
		#endregion HtmlButtonBaseViewInfo
		#region HtmlButtonBasePainter
		/// <summary>
		/// Draws no border or focus rectangle; the HTML root draws everything, after being re-laid
		/// out if the bounds width changed.
		/// </summary>
		protected class HtmlButtonBasePainter : BaseControlPainter {
			protected override bool IsDrawBorderLast(ControlGraphicsInfoArgs info) { return false; }
			protected override void DrawBorder(ControlGraphicsInfoArgs info) { }
			protected override void DrawFocusRect(ControlGraphicsInfoArgs info) { }
			protected override void DrawContent(ControlGraphicsInfoArgs info) {
				HtmlButtonBaseViewInfo vi = info.ViewInfo as HtmlButtonBaseViewInfo;
				using(DXSimpleButtonGraphicsCache wrapper = vi.CreateGraphicsCacheWrapper(info.Cache)) {
					vi.CheckCalculateHtmlTemplate(wrapper, info.Bounds);
					vi.RootElement.Draw(wrapper);
				}
			}
		}
		#endregion HtmlButtonBasePainter
		/// <summary>
		/// Routes HTML element events to the button's OnPart* hooks. Blur and focus events are not
		/// forwarded, and a hook returning true marks the shared mouse args as Handled.
		/// </summary>
		protected class HtmlButtonBaseContext : DxHtmlContext {
			readonly HtmlButtonBase button;
			public HtmlButtonBaseContext(HtmlButtonBase button) {
				this.button = button;
			}
			protected sealed override object SenderCore {
				get { return button; }
			}
			public sealed override ISkinProvider SkinProvider { get { return button.LookAndFeel; } }
			protected sealed override object GetContainerCore() {
				return DxHtmlBinderHelper.FindContainer(button);
			}
			protected override void RaiseBlurCore(DxHtmlElementEventArgs e) {
			}
			protected override void RaiseFocusCore(DxHtmlElementEventArgs e) {
			}
			protected override void RaiseLoadCore(DxHtmlElementEventArgs e) {
				button.OnPartLoad(e);
			}
			protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartClick(e))
					mouseArgs.Handled = true;
			}
			protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartDoubleClick(e))
					mouseArgs.Handled = true;
			}
			protected override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartMouseDown(e))
					mouseArgs.Handled = true;
			}
			protected override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartMouseUp(e))
					mouseArgs.Handled = true;
			}
			protected override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartMouseMove(e))
					mouseArgs.Handled = true;
			}
			protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartMouseOut(e))
					mouseArgs.Handled = true;
			}
			protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
				if(button.OnPartMouseOver(e))
					mouseArgs.Handled = true;
			}
			protected override void SetCursor(DxHtmlElementBase element) {
				button.OnPartSetCursor(element);
			}
			/// <summary>
			/// Marks the view info as not ready so it is recalculated before the next paint, then
			/// repaints.
			/// </summary>
			protected override void OnInvalidatedCallback(DxHtmlRootElement root) {
				button.ViewInfo.IsReady = false;
				button.Invalidate();
			}
			public override bool GetRightToLeft() {
				return button.IsRightToLeft();
			}
		}
		/// <summary>
		/// Graphics wrapper that lets HTML components such as DXSimpleButton read the owner's
		/// appearance, skin, RTL setting, bounds and state while calculating or drawing.
		/// </summary>
		protected class DXSimpleButtonGraphicsCache : GraphicsCacheDxHtmlWrapper {
			readonly HtmlButtonBaseViewInfo viewInfo;
			public DXSimpleButtonGraphicsCache(HtmlButtonBaseViewInfo viewInfo, GraphicsCache cache): base(cache, viewInfo.LookAndFeel) {
				this.viewInfo = viewInfo;
			}
			public HtmlButtonBase Button { get { return viewInfo.OwnerControl as HtmlButtonBase; } }
			public AppearanceObject Appearance { get { return viewInfo.PaintAppearance; } }
			public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get { return viewInfo.LookAndFeel; } }
			public bool RightToLeft { get { return viewInfo.RightToLeft; } }
			public Rectangle Bounds { get { return viewInfo.Bounds; } }
			public ObjectState State { get { return viewInfo.State; } }
		}
		#region DXSimpleButton
		/// <summary>
		/// HTML element that draws a skinned editor button. The painter and info object are created
		/// on first calculation and reused, so drawing depends on CalcContentCore having run first.
		/// </summary>
		sealed class DXSimpleButton : DxHtmlComponent {
			EditorButtonPainter buttonPainter;
			EditorButtonObjectInfoArgs buttonInfo;
			protected override Size CalcContentCore(IDxHtmlGraphicsCache cache, DxHtmlElementCalculationArgs e, DxHtmlCustomElementInfo info) {
				var wrapper = cache as DXSimpleButtonGraphicsCache;
				buttonPainter = buttonPainter ?? EditorButtonHelper.GetPainter(BorderStyles.Default, wrapper.LookAndFeel);
				buttonInfo = buttonInfo ?? CreateButtonInfo(CreateButton(), wrapper.Appearance);
				// The element's content size is the painter's minimum bounds for the current
				// caption, padding and appearance.
				return buttonPainter.CalcObjectMinBounds(UpdateButton(wrapper, buttonInfo)).Size;
			}
			protected override bool CustomDrawCore(IDxHtmlGraphicsCache cache, DxHtmlElementDrawArgs e) {
				var wrapper = cache as DXSimpleButtonGraphicsCache;
				buttonPainter.DrawObject(UpdateButton(wrapper, buttonInfo));
				return true;
			}
			EditorButton CreateButton() {
				return new EditorButton() {
					AllowAppearanceCombine = false,
					Kind = ButtonPredefines.Glyph,
				};
			}
			EditorButtonObjectInfoArgs CreateButtonInfo(EditorButton editorButton, AppearanceObject appearance) {
				return new EditorButtonObjectInfoArgs(editorButton, appearance) {
					DrawBorder = true,
					FillBackground = true,
					BuiltIn = false,
					DrawFocusRectangle = false,
				};
			}
			/// <summary>
			/// Refreshes the shared info object on every call from the wrapper: skin, RTL, the
			/// whole control's bounds, owner padding and caption, appearance, state and graphics
			/// cache.
			/// </summary>
			EditorButtonObjectInfoArgs UpdateButton(DXSimpleButtonGraphicsCache cache, EditorButtonObjectInfoArgs buttonInfo) {
				EditorButton editorButton = buttonInfo.Button;
				buttonInfo.LookAndFeel = cache.LookAndFeel;
				buttonInfo.RightToLeft = cache.RightToLeft;
				buttonInfo.Bounds = cache.Bounds;
				cache.Button.UpdateFromOwner(buttonInfo);
				editorButton.Appearance.Assign(cache.Appearance);
				buttonInfo.BackAppearance = cache.Appearance;
				buttonInfo.UpdateButtonAppearance();
				buttonInfo.State = cache.State;
				buttonInfo.Cache = cache.GraphicsCache;
				return buttonInfo;
			}
		}
		#endregion DXSimpleButton
		/// <summary>
		/// Copies the control's Padding and Text into the drawn button; derived controls can add
		/// more.
		/// </summary>
		protected internal virtual void UpdateFromOwner(EditorButtonObjectInfoArgs buttonInfo) {
			buttonInfo.Padding = this.Padding;
			buttonInfo.Button.Caption = Text;
		}
		/// <summary>
		/// Raises Click only for a selectable control, and only after the relevant container
		/// validates. Click also proceeds when validation fails but AutoValidate allows focus
		/// change. Without a container control, Click is raised directly.
		/// </summary>
		protected void PerformClickCore() {
			if(CanSelect) {
				bool result = true;
				ContainerControl ct = GetContainerControl() as ContainerControl;
				if(ct!=null) {
					// Climbs from the nearest container to outer ones until one has an active
					// control to validate; stops at the top-level parent. When the parent has no
					// container control, the climb stops at the current container.
					while(ct.ActiveControl == null) {
						Control parent = ct.Parent;
						if(parent == null) break;
						ContainerControl cParent = parent.GetContainerControl() as ContainerControl;
						if(cParent!=null) ct = cParent; else break;
					}
					result = ct.Validate(true) || ct.AutoValidate == AutoValidate.EnableAllowFocusChange;
				}
				if(result) {
					this.OnClick(EventArgs.Empty);
				}
			}
		}
		#region ISupportCustomDxHtmlPreview
		/// <summary>
		/// Derived controls may supply their own preview for the HTML editor; by default none.
		/// </summary>
		ICustomDxHtmlPreview ISupportCustomDxHtmlPreview.CreatePreview() {
			return CreateHtmlEditorPreview();
		}
		protected virtual ICustomDxHtmlPreview CreateHtmlEditorPreview() { return null; }
		/// <summary>
		/// Reading the preview control puts this instance into preview mode, so unknown fields
		/// render as placeholders.
		/// </summary>
		Control ICustomDxHtmlPreview.Control {
			get {
				isPreviewCore = true;
				return this;
			}
		}
		/// <summary>
		/// Copies the edited template into this control's HtmlTemplate.
		/// </summary>
		void ICustomDxHtmlPreview.UpdatePreview(HtmlTemplate template) {
			HtmlTemplate.Assign(template);
		}
		#endregion ISupportCustomDxHtmlPreview
		#region IDxHtmlDesignerDataProvider
		string[] IDxHtmlDesignerDataProvider.GetFields() { return GetFields(); }
		object IDxHtmlDesignerDataProvider.GetHtmlImages() { return GetHtmlImages(); }
		/// <summary>
		/// Fields offered to the HTML designer; the default "Text" matches the only field
		/// GetPartText always answers.
		/// </summary>
		protected virtual string[] GetFields() {
			return new string[] { "Text" };
		}
		protected virtual object GetHtmlImages() {
			return null;
		}
		#endregion IDxHtmlDesignerDataProvider
		/// <summary>
		/// Smart tag action named by the class attribute; it opens the HtmlTemplate property editor
		/// through the component's designer, and does nothing when there is no designer.
		/// </summary>
		public class HtmlButtonActions : ControlActions {
			public void HtmlTemplate(IComponent component) {
				IDesigner designer = GetDesigner(component);
				if(designer != null)
					EditorContextHelper.EditValue(designer, component, nameof(HtmlTemplate));
			}
		}
	}
}
