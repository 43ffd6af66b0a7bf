/*
 * Repository item that holds the HTML text box settings and drives its template rendering. The
 * view info builds a root element from the actual template (the custom one when it is non-empty,
 * otherwise the embedded default) and finds five parts by id. It then uses the "border" and
 * "editBox" parts' bounds as the border, client and text-input rectangles, so a template needs
 * elements with those ids. Bound texts and images are pulled through GetPartText and GetPartImage.
 * HTML events arrive through HtmlTextBoxContext at the OnPart hooks, where a true result marks the
 * mouse event handled. A template change drops the cached root element, so the next layout
 * rebuilds it.
 */
using DevExpress.Utils.Text;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Internal;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Internal {
	public partial class HtmlTextBoxBase {
		public class HtmlTextBoxBaseProperties : RepositoryItemTextEdit, ISupportDefaultDxHtmlContent {
			string sHeaderLabel, sFooterLabel;
			/// <summary>
			/// default(EditSize) is EditSize.Default (0).
			/// </summary>
			EditSize editorSizeTypeCore;
			EditToolTipAnchor warningToolTipAnchorCore;
			/// <summary>
			/// Null means the location was never set: reads yield BottomLeft and the location is
			/// not serialized.
			/// </summary>
			ToolTipLocation? warningToolTipLocationCore;
			/// <summary>
			/// Class names exactly as the template wrote them, captured each time a root element is
			/// built, so that size suffixes are rebuilt from them rather than piling up.
			/// </summary>
			string borderClassNameOriginal, editBoxClassNameOriginal, leadingIconClassNameOriginal;
			/// <summary>
			/// References into the current root element, refreshed by FindParts; any of them is
			/// null when the template lacks that id.
			/// </summary>
			DxHtmlElement headerElement, borderElement, editBoxElement, leadingIconElement, footerElement;
			/// <summary>
			/// Set only by SetIsPreview and never cleared.
			/// </summary>
			bool isPreviewCore;
			/// <summary>
			/// The subscription made here is removed again in Dispose.
			/// </summary>
			public HtmlTextBoxBaseProperties() {
				HtmlTemplate = CreateHtmlTemplate();
				if(HtmlTemplate != null) {
					HtmlTemplate.PropertyChanged += OnHtmlTemplateChanged;
				}
			}
			protected override void Dispose(bool disposing) {
				if(HtmlTemplate != null) {
					HtmlTemplate.PropertyChanged -= OnHtmlTemplateChanged;
				}
				base.Dispose(disposing);
			}
			protected virtual HtmlTemplate CreateHtmlTemplate() {
				return new HtmlTemplate();
			}
			public override BaseEdit CreateEditor() {
				return new HtmlTextBoxBase();
			}
			public override BaseEditPainter CreatePainter() {
				return new HtmlTextBoxBasePainter();
			}
			public override BaseEditViewInfo CreateViewInfo() {
				return new HtmlTextBoxBaseViewInfo(this);
			}
			[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public new ContextImageOptions ContextImageOptions {
				get { return base.ContextImageOptions; }
			}
			[
			DefaultValue((string)null), Localizable(true), DXCategory(CategoryName.Appearance)
			]
			public string HeaderLabel {
				get { return sHeaderLabel; }
				set {
					// The equality check avoids a change notification when the value is reassigned
					// unchanged.
					if(HeaderLabel == value) return;
					sHeaderLabel = value;
					OnPropertiesChanged();
				}
			}
			[
			DefaultValue((string)null), Localizable(true), DXCategory(CategoryName.Appearance)
			]
			public string FooterLabel {
				get { return sFooterLabel; }
				set {
					if(FooterLabel == value) return;
					sFooterLabel = value;
					OnPropertiesChanged();
				}
			}
			[DefaultValue(EditSize.Default)]
			public EditSize EditorSize {
				get { return editorSizeTypeCore; }
				set {
					if(editorSizeTypeCore == value) return;
					editorSizeTypeCore = value;
					// No OnPropertiesChanged is raised; only the CSS classes of parts already
					// found are rewritten.
					OnEditorSizeChanged(value);
				}
			}
			protected virtual void OnEditorSizeChanged(EditSize value) {
				SetEditorSizeForParts(value);
			}
			protected string LengthIndicator {
				get {
					// Example: MaxLength 100 and text "abc" gives "3/100"; with no owner the count
					// is 0, and MaxLength 0 or less gives null.
					if(MaxLength > 0) {
						var length = OwnerEdit?.Text.Length ?? 0;
						return string.Format(LengthIndicatorFormat, length, MaxLength);
					}
					return null;
				}
			}
			protected virtual string LengthIndicatorFormat { get { return "{0}/{1}"; } }
			protected string ErrorText {
				get {
					string str = OwnerEdit?.ErrorText;
					// Empty error text becomes null so that `??` in GetPartText falls through to
					// FooterLabel.
					return string.IsNullOrEmpty(str) ? null : str;
				}
			}
			protected internal EditToolTipAnchor WarningToolTipAnchor {
				get { return warningToolTipAnchorCore; }
				// No change notification is raised; the anchor is read when a tooltip is shown.
				set { warningToolTipAnchorCore = value;}
			}
			protected internal ToolTipLocation WarningToolTipLocation {
				get { return warningToolTipLocationCore ?? ToolTipLocation.BottomLeft; }
				set {
					// The comparison uses the effective value: assigning BottomLeft while unset
					// returns early, so the field stays null and the location is still not
					// serialized.
					if(WarningToolTipLocation == value) return;
					warningToolTipLocationCore = value;
					OnPropertiesChanged(new PropertyChangedEventArgs(nameof(WarningToolTipLocation)));
				}
			}
			protected internal bool ShouldSerializeWarningToolTipLocation() {
				return warningToolTipLocationCore.HasValue;
			}
			protected internal void ResetWarningToolTipLocation() {
				// The reset raises no change notification.
				warningToolTipLocationCore = null;
			}
			/// <summary>
			/// Each key is stored even when the lookup finds nothing, so later parts[...] reads
			/// find the key but may get null. Original class names must be captured before
			/// SetEditorSizeForParts appends the size suffix.
			/// </summary>
			protected virtual void FindParts(Dictionary<object, DxHtmlElement> parts, DxHtmlRootElement element) {
				headerElement = parts[header] = element.FindElementById("header");
				borderElement = parts[border] = element.FindElementById("border");
				editBoxElement = parts[editBox] = element.FindElementById("editBox");
				leadingIconElement = parts[leadingIcon] = element.FindElementById("leadingIcon");
				footerElement = parts[footer] = element.FindElementById("footer");
				InitializePartsOriginalClassNames();
				SetEditorSizeForParts(EditorSize);
			}
			protected virtual void InitializePartsOriginalClassNames() {
				if(borderElement != null)
					borderClassNameOriginal = borderElement.ClassName;
				if(editBoxElement != null)
					editBoxClassNameOriginal = editBoxElement.ClassName;
				if(leadingIconElement != null)
					leadingIconClassNameOriginal = leadingIconElement.ClassName;
			}
			/// <summary>
			/// Example: a border element with class "box" and EditorSize Large gets "box
			/// border-large"; changing to Small then gives "box border-small", because the new name
			/// is built from the original class, not the current one.
			/// </summary>
			protected virtual void SetEditorSizeForParts(EditSize value) {
				var editorSize = value.ToString().ToLowerInvariant();
				if(borderElement != null)
					borderElement.ClassName = borderClassNameOriginal + " border-" + editorSize;
				if(editBoxElement != null)
					editBoxElement.ClassName = editBoxClassNameOriginal + " edit-box-" + editorSize;
				if(leadingIconElement != null)
					leadingIconElement.ClassName = leadingIconClassNameOriginal + " leading-icon-" + editorSize;
			}
			/// <summary>
			/// Only the header, leading icon and footer are hidden or shown; border and edit box
			/// are left as they are.
			/// </summary>
			protected virtual void CalcPartsVisibility(Dictionary<object, DxHtmlElement> parts, object editValue) {
				if(headerElement != null)
					headerElement.Hidden = !IsHeaderVisible();
				if(leadingIconElement != null)
					leadingIconElement.Hidden = !IsLeadingIconVisible();
				if(footerElement != null)
					footerElement.Hidden = !IsFooterVisible();
			}
			/// <summary>
			/// Only the leading-icon key yields bounds, and only once that element exists; every
			/// other key gives Rectangle.Empty.
			/// </summary>
			protected virtual Rectangle CalcPartBounds(Dictionary<object, DxHtmlElement> parts, object partKey) {
				if(object.Equals(partKey, leadingIcon) && leadingIconElement != null)
					return leadingIconElement.AbsoluteBounds;
				return Rectangle.Empty;
			}
			protected bool IsPreview { get { return isPreviewCore; } }
			protected internal void SetIsPreview() {
				isPreviewCore = true;
			}
			/// <summary>
			/// Names the template can bind to, offered to the HTML designer.
			/// </summary>
			protected internal virtual string[] GetFields() {
				return new string[] {
					nameof(HeaderLabel),
					nameof(FooterLabel),
					nameof(LengthIndicator),
				};
			}
			protected internal virtual object GetHtmlImages() {
				return HtmlImages;
			}
			/// <summary>
			/// The header falls back to AdvancedModeOptions.Label, and the footer prefers the error
			/// text over FooterLabel. Any other name throws NotSupportedException, except in
			/// preview mode, where "Foo" renders as "{Foo}".
			/// </summary>
			protected virtual string GetPartText(string partName) {
				if(partName == nameof(HeaderLabel))
					return HeaderLabel ?? AdvancedModeOptions.Label;
				if(partName == nameof(FooterLabel))
					return ErrorText ?? FooterLabel;
				if(partName == nameof(LengthIndicator))
					return LengthIndicator;
				if(IsPreview)
					return "{" + partName + "}";
				throw new NotSupportedException();
			}
			protected virtual object GetPartImage(string partName, ObjectState state) {
				// Only the "LeadingIcon" field resolves to an image, picked from
				// ContextImageOptions for the given object state.
				if(partName == "LeadingIcon")
					return ContextImageOptions.GetImage(LookAndFeel, state);
				if(IsPreview)
					return null;
				throw new NotSupportedException();
			}
			protected virtual bool IsHeaderVisible() {
				return !string.IsNullOrEmpty(HeaderLabel) || !string.IsNullOrEmpty(AdvancedModeOptions.Label);
			}
			protected virtual bool IsLeadingIconVisible() {
				return ContextImageOptions.HasImage;
			}
			protected virtual bool IsFooterVisible() {
				// The footer appears when there is a label, an error, or a length counter
				// (MaxLength above 0).
				return !string.IsNullOrEmpty(FooterLabel) || !string.IsNullOrEmpty(ErrorText) || MaxLength > 0;
			}
			protected bool IsLeadingIcon(DxHtmlElementEventArgs args) {
				// True for the element itself, or for one where ParentHasId reports that id, so
				// nested content of the icon counts.
				return args.ElementId == "leadingIcon" || args.ParentHasId("leadingIcon");
			}
			protected bool IsTrailingIcon(DxHtmlElementEventArgs args) {
				return args.ElementId == "trailingIcon" || args.ParentHasId("trailingIcon");
			}
			/// <summary>
			/// These hooks return false, meaning not handled; HtmlTextBoxContext marks a mouse
			/// event handled only when a hook returns true.
			/// </summary>
			protected internal virtual bool OnPartLoad(DxHtmlElementEventArgs e) {
				return false;
			}
			protected internal virtual bool OnPartClick(DxHtmlElementMouseEventArgs args) {
				return false;
			}
			protected internal virtual bool OnPartDoubleClick(DxHtmlElementMouseEventArgs args) {
				return false;
			}
			protected internal virtual bool OnPartMouseDown(DxHtmlElementMouseEventArgs args) {
				return false;
			}
			protected internal virtual bool OnPartMouseUp(DxHtmlElementMouseEventArgs args) {
				return false;
			}
			protected internal virtual bool OnPartMouseMove(DxHtmlElementMouseEventArgs args) {
				return false;
			}
			protected internal virtual bool OnPartMouseOut(DxHtmlElementMouseEventArgs args) {
				return false;
			}
			protected internal virtual bool OnPartMouseOver(DxHtmlElementMouseEventArgs args) {
				// True only over the leading icon, with an owner attached, and when the owner's
				// QueryLeadingIconTooltip agrees (false in the base editor).
				return IsLeadingIcon(args) && OwnerEdit != null && ((HtmlTextBoxBase)OwnerEdit).QueryLeadingIconTooltip();
			}
			protected internal virtual bool OnPartSetCursor(DxHtmlElementBase element) {
				return false;
			}
			protected Rectangle GetPartBounds(object part) {
				// These helpers reach the view info through the owner editor; without an owner
				// they do nothing or return Rectangle.Empty.
				var viewInfo = ((HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)OwnerEdit?.ViewInfo);
				if(viewInfo == null)
					return Rectangle.Empty;
				return viewInfo.GetPartBounds(part);
			}
			protected void InvalidatePart(object part) {
				var viewInfo = ((HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)OwnerEdit?.ViewInfo);
				// The whole root element's style is invalidated; the part argument does not narrow
				// it.
				viewInfo?.UpdateRootElementStyle();
			}
			protected void InvalidatePartText(object part) {
				var viewInfo = ((HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)OwnerEdit?.ViewInfo);
				viewInfo?.InvalidatePartText(part);
			}
			protected void UpdatePartVisibility(object editValue) {
				var viewInfo = ((HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)OwnerEdit?.ViewInfo);
				viewInfo?.InvalidatePartVisibility(editValue);
			}
			/// <summary>
			/// Nothing happens without a view info or an update delegate, or when the part is not a
			/// stored non-null element. performLayoutChanged takes precedence and passes
			/// invalidateControl on to LayoutChangedCore; otherwise invalidateControl alone
			/// repaints.
			/// </summary>
			protected void UpdatePart(object part, Action<DxHtmlElement> update, bool invalidateControl = false, bool performLayoutChanged = false) {
				var viewInfo = ((HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)OwnerEdit?.ViewInfo);
				if(viewInfo != null && update != null) {
					viewInfo.UpdatePart(part, update);
					if(performLayoutChanged) {
						OwnerEdit.LayoutChangedCore(invalidateControl);
					}
					else if(invalidateControl) {
						OwnerEdit.Invalidate();
					}
				}
			}
			protected void InvokeControllerAction(Action<TextEditController.TextEditController> action) {
				var controller = ((HtmlTextBoxBaseController)OwnerEdit?.EditController);
				if(controller != null && action != null) {
					action.Invoke(controller);
				}
			}
			/// <summary>
			/// After the base raises the event, the owner is relaid out and invalidated, but only
			/// while it is still flagged modified.
			/// </summary>
			protected internal override void RaiseModified(EventArgs e) {
				base.RaiseModified(e);
				if(OwnerEdit != null && OwnerEdit.IsModified) {
					OwnerEdit.LayoutChangedCore(true);
				}
			}
			#region HtmlTemplate
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
			EditorAttribute("DevExpress.XtraEditors.Design.HtmlContentEditor, " + AssemblyInfo.SRAssemblyXtraEditorsDesign, typeof(System.Drawing.Design.UITypeEditor))]
			public HtmlTemplate HtmlTemplate { get; private set; }
			protected internal bool ShouldSerializeHtmlTemplate() {
				// The designer writes the template only when HtmlTemplate reports content worth
				// serializing.
				return HtmlTemplate.ShouldSerialize();
			}
			protected internal void ResetHtmlTemplate() {
				// Empty template and styles make GetActualTemplate and GetActualStyles fall back
				// to the embedded defaults.
				HtmlTemplate.Set(string.Empty, string.Empty);
			}
			void OnHtmlTemplateChanged(object sender, PropertyChangedEventArgs e) {
				// Dropping the root element and parts forces CreateRootElement on the next
				// CalcRootElement; layout is skipped while the item is loading.
				var viewInfo = (HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)OwnerEdit?.ViewInfo;
				if(viewInfo != null) {
					viewInfo.OnResetTemplate();
				}
				if(!IsLoading) {
					LayoutChanged();
				}
			}
			#endregion
#region HTML
			string defaultTemplateCore, defaultStyleCore;
			internal string DefaultTemplate {
				// Loaded once from resources and cached; a null result is not cached, so it is
				// loaded again on the next access.
				get { return defaultTemplateCore ?? (defaultTemplateCore = LoadDefaultTemplate()); }
			}
			internal string DefaultStyles {
				get { return defaultStyleCore ?? (defaultStyleCore = LoadDefaultStyles()); }
			}
			/// <summary>
			/// Resource name is the fixed assets root plus the file name.
			/// </summary>
			protected virtual string LoadDefaultTemplate() {
				const string AssetsRoot = "DevExpress.XtraEditors.HtmlEditors.Assets.";
				return HtmlCssAssets.Load(typeof(HtmlTextBoxBase).Assembly, AssetsRoot + "HtmlTextBox.html");
			}
			protected virtual string LoadDefaultStyles() {
				const string AssetsRoot = "DevExpress.XtraEditors.HtmlEditors.Assets.";
				return HtmlCssAssets.Load(typeof(HtmlTextBoxBase).Assembly, AssetsRoot + "HtmlTextBox.css");
			}
			protected virtual string GetActualTemplate() {
				// Template and styles are chosen independently, so a custom template with empty
				// styles still gets the default CSS.
				return string.IsNullOrEmpty(HtmlTemplate.Template) ? DefaultTemplate : HtmlTemplate.Template;
			}
			protected virtual string GetActualStyles() {
				return string.IsNullOrEmpty(HtmlTemplate.Styles) ? DefaultStyles : HtmlTemplate.Styles;
			}
			string ISupportDefaultDxHtmlContent.DefaultTemplate {
				get { return DefaultTemplate; }
			}
			string ISupportDefaultDxHtmlContent.DefaultStyles {
				get { return DefaultStyles; }
			}
			DxHtmlContext contextCore;
			protected DxHtmlContext Context {
				// Created on first use and then kept for this properties object.
				get { return contextCore ?? (contextCore = CreateContext()); }
			}
			protected virtual DxHtmlContext CreateContext() {
				return new HtmlTextBoxContext(this);
			}
#endregion
			/// <summary>
			/// Identity-only keys for the parts dictionary; being static, they are the same for
			/// every instance and view info.
			/// </summary>
			protected static readonly object header = new object();
			protected static readonly object footer = new object();
			protected static readonly object border = new object();
			protected static readonly object editBox = new object();
			protected static readonly object leadingIcon = new object();
			protected static readonly object trailingIcon = new object();
			/// <summary>
			/// The whole editor frame is drawn by rendering the root element in DrawBorder. The
			/// other stages are emptied, so no skin background, text box area, focus rectangle,
			/// context image or error icon is painted separately from the template.
			/// </summary>
			protected class HtmlTextBoxBasePainter : TextEditPainter {
				protected override bool IsDrawBorderLast(ControlGraphicsInfoArgs info) {
					return false;
				}
				protected override void DrawBorder(ControlGraphicsInfoArgs info) {
					var viewInfo = info.ViewInfo as HtmlTextBoxBaseViewInfo;
					using(var cacheWrapper = new GraphicsCacheDxHtmlWrapper(info.Cache, viewInfo.LookAndFeel)) {
						viewInfo.RootElement.Draw(cacheWrapper);
					}
				}
				protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) { }
				protected override void DrawTextBoxArea(ControlGraphicsInfoArgs info) { }
				protected override void DrawFocusRect(ControlGraphicsInfoArgs info) { }
				protected override void DrawContextImage(ControlGraphicsInfoArgs info) { }
				protected override void DrawErrorIcon(ControlGraphicsInfoArgs info) { }
			}
#region HtmlTextBoxBaseViewInfo
			protected internal class HtmlTextBoxBaseViewInfo : TextEditViewInfo, IDxHtmlClient {
				/// <summary>
				/// One parser is shared by all view infos.
				/// </summary>
				static readonly CssParser customParser = new CssParser();
				DxHtmlRootElement rootElement;
				/// <summary>
				/// Filled by FindParts when a root element is built, and cleared together with it
				/// in OnResetTemplate.
				/// </summary>
				readonly Dictionary<object, DxHtmlElement> parts = new Dictionary<object, DxHtmlElement>();
				public HtmlTextBoxBaseViewInfo(HtmlTextBoxBaseProperties item) : base(item) { }
				public override void Dispose() {
					OnResetTemplate();
					base.Dispose();
				}
				protected internal void OnResetTemplate() {
					rootElement = null;
					if(parts != null)
						parts.Clear();
				}
				protected internal override bool UseBackgroundSkinElement {
					get { return false; }
				}
				protected internal override bool DrawBackgroundSkinElement {
					get { return false; }
				}
				protected override bool DefaultAllowBackgroundSkinningMode {
					get { return false; }
				}
				public DxHtmlRootElement RootElement {
					get { return rootElement; }
				}
				HtmlTextBoxBaseProperties Properties {
					get { return Item as HtmlTextBoxBaseProperties; }
				}
				#region IDxHtmlClient implementation
				DxHtmlRootElement IDxHtmlClient.Element => rootElement;
				/// <summary>
				/// Only field-bound images are resolved, with the current State so the icon can
				/// vary by state; plain image ids yield null.
				/// </summary>
				object IDxHtmlClient.GetImage(string imageIdOrFieldName, bool field, DxHtmlElementBase element) {
					if(!field)
						return null;
					return Properties.GetPartImage(imageIdOrFieldName, State);
				}
				string IDxHtmlClient.GetDisplayValue(string fieldName, DxHtmlElementBase element) {
					return Properties.GetPartText(fieldName);
				}
				/// <summary>
				/// Values and display texts both come from GetPartText, so every bound value is a
				/// string.
				/// </summary>
				object IDxHtmlClient.GetValue(string fieldName, DxHtmlElementBase element) {
					return Properties.GetPartText(fieldName);
				}
				#endregion
				/// <summary>
				/// The root element is laid out at the owner's width (or these bounds' width when
				/// there is no owner) with height 0, and its resulting height is the minimum.
				/// </summary>
				protected override int CalcMinHeightCore(Graphics g) {
					CalcRootElement(GInfo.Cache, new Size(OwnerEdit?.Width ?? Bounds.Width, 0));
					return RootElement.Size.Height;
				}
				/// <summary>
				/// The parts must already be populated by CalcRootElement. The text input box is
				/// the editBox element's absolute rectangle, and the context image bounds are the
				/// leading icon's or Rectangle.Empty.
				/// </summary>
				protected override Rectangle CalcMaskBoxRect(Rectangle content, ref Rectangle contextImageBounds) {
					var elementBox = parts[HtmlTextBoxBaseProperties.editBox];
					contextImageBounds = Properties.CalcPartBounds(parts, HtmlTextBoxBaseProperties.leadingIcon);
					return elementBox.AbsoluteBounds;
				}
				/// <summary>
				/// The border rectangle is the border element's bounds, and the client rectangle is
				/// that element's client area converted to absolute coordinates.
				/// </summary>
				protected override void CalcClientRect(Rectangle bounds) {
					CalcRootElement(GInfo.Cache, bounds.Size);
					var border = parts[HtmlTextBoxBaseProperties.border];
					fBorderRect = border.AbsoluteBounds;
					fClientRect = border.ViewInfo.GetAbsoluteRect(border.ViewInfo.ClientRectangle);
				}
				protected override void CalcFocusRect(Rectangle bounds) {
					fFocusRect = Rectangle.Empty;
				}
				public override bool AllowDrawFocusRect {
					get { return false; }
					set { }
				}
				protected override void OnEditValueChanged() {
					base.OnEditValueChanged();
					UpdateRootElementTexts();
				}
				void CalcRootElement(GraphicsCache cache, Size size) {
					// The root element is built only when none is cached. Disabled state and part
					// visibility are set before Calc so that the layout reflects hidden parts.
					rootElement = rootElement ?? CreateRootElement();
					using(var cacheWrapper = new GraphicsCacheDxHtmlWrapper(cache, LookAndFeel)) {
						rootElement.Disabled = !Enabled;
						Properties.CalcPartsVisibility(parts, this.EditValue);
						RootElement.Calc(cacheWrapper, Point.Empty, size, PaintAppearance.GetFont(), PaintAppearance.GetForeColor());
					}
				}
				DxHtmlRootElement CreateRootElement() {
					// The CSS is parsed again for every new root element, which means after each
					// template reset.
					var templateCustomCss = customParser.Parse(Properties.GetActualStyles());
					// Passing this view info as the client makes bindings resolve through
					// GetImage, GetDisplayValue and GetValue above.
					var root = Properties.Context.Get(Properties.GetActualTemplate(), templateCustomCss, this);
					Properties.FindParts(parts, root);
					return root;
				}
				protected internal void SetRootElementEnabled(bool enabled) {
					if(RootElement != null)
						RootElement.Disabled = !enabled;
				}
				protected internal void SetInvalid(bool invalid) {
					if(RootElement != null)
						RootElement.Invalid = invalid;
				}
				protected internal void UpdateRootElementTexts() {
					RootElement?.Invalidate(DxHtmlLayoutChangeActions.Texts);
				}
				protected internal void UpdateRootElementStyle() {
					RootElement?.Invalidate(DxHtmlLayoutChangeActions.Style);
				}
				protected internal void InvalidatePart(object part) {
					RootElement?.Invalidate(DxHtmlLayoutChangeActions.Style);
				}
				protected internal void InvalidatePartText(object part) {
					RootElement?.Invalidate(DxHtmlLayoutChangeActions.Texts);
				}
				protected internal void InvalidatePartVisibility(object editValue) {
					Properties.CalcPartsVisibility(parts, editValue);
				}
				protected internal void UpdatePart(object part, Action<DxHtmlElement> update) {
					DxHtmlElement elt;
					if(part != null && parts.TryGetValue(part, out elt) && elt != null && update != null) {
						update.Invoke(elt);
					}
				}
				protected internal Rectangle GetPartBounds(object part) {
					return Properties.CalcPartBounds(parts, part);
				}
				/// <summary>
				/// The context is notified before the border element takes focus; on losing focus,
				/// the border drops focus before the context is told.
				/// </summary>
				internal void OnGotFocus() {
					Properties.Context.OnGotFocus(RootElement);
					var borderElt = parts[HtmlTextBoxBaseProperties.border];
					if(borderElt != null)
						borderElt.Focus(true);
				}
				internal void OnLostFocus() {
					var borderElt = parts[HtmlTextBoxBaseProperties.border];
					if(borderElt != null)
						borderElt.Focus(false);
					Properties.Context.OnLostFocus(RootElement);
				}
				internal void OnMouseDown(MouseEventArgs e) {
					Properties.Context.OnMouseDown(RootElement, e);
				}
				internal void OnMouseMove(MouseEventArgs e) {
					Properties.Context.OnMouseMove(RootElement, e);
				}
				internal void OnMouseUp(MouseEventArgs e) {
					Properties.Context.OnMouseUp(RootElement, e);
				}
				internal void OnMouseLeave(EventArgs e) {
					Properties.Context.OnMouseLeave();
				}
			}
#endregion
#region HtmlContext
			protected class HtmlTextBoxContext : DxHtmlContext {
				readonly HtmlTextBoxBaseProperties properties;
				public HtmlTextBoxContext(HtmlTextBoxBaseProperties properties) {
					this.properties = properties;
				}
				/// <summary>
				/// Event senders see the repository item rather than the editor.
				/// </summary>
				protected sealed override object SenderCore {
					get { return properties; }
				}
				public sealed override DevExpress.Skins.ISkinProvider SkinProvider {
					get { return properties.LookAndFeel; }
				}
				protected sealed override object GetContainerCore() {
					return DxHtmlBinderHelper.FindContainer(properties.OwnerEdit);
				}
				protected override void RaiseBlurCore(DxHtmlElementEventArgs e) { }
				protected override void RaiseFocusCore(DxHtmlElementEventArgs e) { }
				protected override void RaiseLoadCore(DxHtmlElementEventArgs e) {
					properties.OnPartLoad(e);
				}
				protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
					// The args are converted to DXMouseEventArgs so that Handled can be set when
					// the hook returns true; the other mouse handlers below follow the same
					// pattern.
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartClick(e)) mouseArgs.Handled = true;
				}
				protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) {
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartDoubleClick(e)) mouseArgs.Handled = true;
				}
				protected override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartMouseDown(e)) mouseArgs.Handled = true;
				}
				protected override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartMouseUp(e)) mouseArgs.Handled = true;
				}
				protected override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartMouseMove(e)) mouseArgs.Handled = true;
				}
				protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartMouseOut(e)) mouseArgs.Handled = true;
				}
				protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
					var mouseArgs = DXMouseEventArgs.GetMouseArgs(e.MouseArgs);
					if(properties.OnPartMouseOver(e)) mouseArgs.Handled = true;
				}
				protected override void SetCursor(DxHtmlElementBase element) {
					properties.OnPartSetCursor(element);
				}
				/// <summary>
				/// A template invalidation clears the owner view info's IsReady flag and
				/// invalidates the editor.
				/// </summary>
				protected override void OnInvalidatedCallback(DxHtmlRootElement root) {
					var edit = properties.OwnerEdit;
					if(edit != null) {
						var viewInfo = edit.ViewInfo;
						if(viewInfo != null) {
							viewInfo.IsReady = false;
						}
						edit.Invalidate();
					}
				}
				public override bool GetRightToLeft() {
					return properties.OwnerEdit != null && properties.OwnerEdit.IsRightToLeft();
				}
			}
#endregion
		}
		/// <summary>
		/// Mouse input goes to the view info (and from there to the HTML context) before the base
		/// text-editing handling; mouse leave goes the other way round.
		/// </summary>
		protected class HtmlTextBoxBaseController : TextEditController.TextEditController {
			public HtmlTextBoxBaseController(HtmlTextBoxBase owner) : base(owner) { }
			public new HtmlTextBoxBase Owner {
				get { return base.Owner as HtmlTextBoxBase; }
			}
			HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo HtmlTextBoxViewInfo { get { return (HtmlTextBoxBaseProperties.HtmlTextBoxBaseViewInfo)Owner.ViewInfo; } }
			protected override TextEditControllerViewInfo CreateViewInfo() {
				return new ControllerViewInfo(Owner);
			}
			protected override TextEditControllerPainter CreatePainter() {
				return new ControllerPainter();
			}
			public override void OnMouseDown(MouseEventArgs e) {
				// The converted args go to both the HTML context and the base, so a Handled flag
				// set by a hook is seen by the base.
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
				HtmlTextBoxViewInfo.OnMouseDown(mouseArgs);
				base.OnMouseDown(mouseArgs);
			}
			public override void OnMouseMove(MouseEventArgs e) {
				// Unlike down and up, the base receives the original e here.
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
				HtmlTextBoxViewInfo.OnMouseMove(mouseArgs);
				base.OnMouseMove(e);
			}
			public override void OnMouseUp(MouseEventArgs e) {
				var mouseArgs = DXMouseEventArgs.GetMouseArgs(e);
				HtmlTextBoxViewInfo.OnMouseUp(mouseArgs);
				base.OnMouseUp(mouseArgs);
			}
			public override void OnMouseLeave(EventArgs e) {
				base.OnMouseLeave(e);
				HtmlTextBoxViewInfo.OnMouseLeave(e);
			}
			protected class ControllerViewInfo : TextEditControllerViewInfo {
				public ControllerViewInfo(HtmlTextBoxBase owner) : base(owner) { }
			}
			/// <summary>
			/// Background and focus rectangle are left to the HTML template.
			/// </summary>
			protected class ControllerPainter : TextEditControllerPainter {
				protected override void DrawBackground(GraphicsCache cache, TextEditControllerViewInfo viewInfo) { }
				protected override void DrawFocusRect(ControlGraphicsInfoArgs info) { }
			}
		}
	}
}
