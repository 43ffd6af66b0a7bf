/*
 * View-info classes for the elements of a filter label, together with the painters and argument
 * objects that draw them. Drawing flows from Draw, which checks CanDrawElement, to DrawContent,
 * which builds a NodeElementInfoArgs per text line through CreateInfoArgs and hands it to a lazily
 * obtained NodeElementPainter. Subclasses vary the visual state from CalcState (Normal, Hot,
 * Pressed, Selected), add an operand button's width, or position a button against its parent
 * element's bounds. The painter applies skin colors, derives content bounds from padding, draws a
 * skin background whose image index follows the state or the comparison operation, and then draws
 * the text. Width measurement attaches the caller's graphics to GInfo and releases it in a finally
 * block.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Frames;
using DevExpress.Utils.Text;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Filtering
{
	/// <summary>
	/// Template for element view infos: Draw returns early when CanDrawElement is false (by default
	/// when IsBreak is set), otherwise it delegates to DrawContent.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public abstract class BaseFilterElementViewInfo : FilterLabelInfoTextViewInfo {
		protected abstract void DrawContent(GraphicsCache cache, Font font, Color foreColor, StringFormat format);
		public BaseFilterElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, int width, Point location)
			: base(viewInfo, infoText, width, location) {
		}
		public override void Draw(GraphicsCache cache, Font font, Color foreColor, StringFormat format) {
			if (!CanDrawElement()) return;
			DrawContent(cache, font, foreColor, format);
		}
		/// <summary>
		/// Subclasses narrow this further; FilterButtonElementViewInfo also requires its own
		/// visibility rule.
		/// </summary>
		protected virtual bool CanDrawElement() {
			return !IsBreak;
		}
		/// <summary>
		/// The result feeds NodeElementInfoArgs.Create and, through the painter, the skin image
		/// index; interactive subclasses override it.
		/// </summary>
		protected internal virtual ObjectState CalcState() {
			return ObjectState.Normal;
		}
	}
	public class FilterElementViewInfo : BaseFilterElementViewInfo {
		/// <summary>
		/// Created on first access to ElementPainter and reused afterwards; if the helper returns
		/// null, the getter asks it again on every access, and FilterButtonElementViewInfo handles
		/// that null case.
		/// </summary>
		NodeElementPainter elementPainter;
		readonly NodeElementType elementType;
		readonly ISkinProvider skinProvider;
		public FilterElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, width, location) {
			this.elementType = elementType;
			this.skinProvider = skinProvider;
		}
		public NodeElementType ElementType {
			get { return elementType; }
		}
		public NodeElementPainter ElementPainter {
			get {
				if (elementPainter == null)
					elementPainter = LabelInfoHelper.GetPainterByType(ElementType, skinProvider);
				return elementPainter;
			}
		}
		public virtual bool AllowHtmlDraw {
			get {
				return false;
			}
		}
		/// <summary>
		/// Draws each wrapped line separately, and args are rebuilt per line so the state is
		/// recomputed on every draw. Bounds move up by ScrollTop: a line at Y=40 with ScrollTop 16
		/// draws at Y=24.
		/// </summary>
		protected override void DrawContent(GraphicsCache cache, Font font, Color foreColor, StringFormat format) {
			for (int i = 0; i < Count; i++) {
				FilterLabelInfoTextLineViewInfo line = this[i];
				Rectangle bounds = line.Bounds;
				bounds.Y -= ScrollTop;
				NodeElementInfoArgs args = CreateInfoArgs(cache, bounds, line.Text, format);
				// Caller color and font go in first;
				// NodeElementPainter.UpdateElementInfoAppearance later overwrites them with skin
				// values where the skin supplies any.
				args.ApplyForeColorAndFont(foreColor, font);
				ElementPainter.DrawObject(args);
			}
		}
		/// <summary>
		/// Hook for subclasses to return a different args type or set extra flags before painting.
		/// </summary>
		protected virtual NodeElementInfoArgs CreateInfoArgs(GraphicsCache cache, Rectangle bounds, string text, StringFormat format) {
			return NodeElementInfoArgs.Create(this, cache, bounds, text, format);
		}
		/// <summary>
		/// The using block disposes the format, and the finally block releases the graphics even
		/// when measuring throws. MeasureTrailingSpaces makes trailing blanks count toward the
		/// returned width.
		/// </summary>
		public override int GetElementWidth(GraphicsCache cache, string text, Font font) {
			GInfo.AddGraphics(cache.Graphics, OwnerControl.ScaleDPI);
			try {
				using(var format = CreateStringFormat()) {
					format.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
					return LabelInfoHelper.GetElementWidth(ElementType, ElementPainter, false, text, GInfo.Cache, font, format, AllowHtmlDraw);
				}
			}
			finally {
				GInfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// With HTML drawing allowed, the whole text is returned as one chunk instead of letting
		/// the base class split it into words.
		/// </summary>
		protected override string GetNextWords(GraphicsCache cache, string drawText, Font font, int wordsWidth, bool isStartLine) {
			if (AllowHtmlDraw)
				return drawText;
			return base.GetNextWords(cache, drawText, font, wordsWidth, isStartLine);
		}
	}
	public class FilterInteractiveElementViewInfo : FilterElementViewInfo {
		public FilterInteractiveElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, elementType, skinProvider, width, location) {
		}
		/// <summary>
		/// True only while this element is active and the owning view info reports a press.
		/// </summary>
		protected bool IsPressed {
			get { return base.IsActive && ViewInfo.IsPressed; }
		}
		/// <summary>
		/// Priority order: pressed or editor element gives Pressed, otherwise active gives Hot,
		/// otherwise the focused item that is not an action text gives Selected, and anything else
		/// stays Normal.
		/// </summary>
		protected internal override ObjectState CalcState() {
			ObjectState state = ObjectState.Normal;
			if (IsPressed || LabelInfoHelper.IsEditorElement(this))
				state = ObjectState.Pressed;
			else if(IsActive)
				state = ObjectState.Hot;
			else if(OwnerControl.FocusedItem == this && !LabelInfoHelper.IsEditorElement(this) && !LabelInfoHelper.IsActionElement(InfoText.Text))
				state = ObjectState.Selected;
			return state;
		}
	}
	/// <summary>
	/// Draws a comparison operator, passing the clause's operation in the args so the painter can
	/// pick a glyph.
	/// </summary>
	public class FilterComparisonOperationElementViewInfo : FilterElementViewInfo {
		public FilterComparisonOperationElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, elementType, skinProvider, width, location) {
		}
		/// <summary>
		/// Requires InfoText.Tag to be a NodeEditableElement whose Node is a ClauseNode; otherwise
		/// the as-casts yield null and the dereference throws.
		/// </summary>
		protected override NodeElementInfoArgs CreateInfoArgs(GraphicsCache cache, Rectangle bounds, string text, StringFormat format) {
			NodeEditableElement nodeEditableElement = InfoText.Tag as NodeEditableElement;
			ClauseNode node = nodeEditableElement.Node as ClauseNode;
			return NodeComparisonOperationElementInfoArgs.Create(node.Operation, cache, bounds, CalcState(), ElementType, text, format, OwnerControl.FilterViewInfo.RightToLeft);
		}
	}
	public class FilterValueElementViewInfo : FilterInteractiveElementViewInfo {
		/// <summary>
		/// Set once in the constructor and stays false when the tag is not a NodeEditableElement.
		/// </summary>
		bool allowHtmlDraw;
		public FilterValueElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, elementType, skinProvider, width, location) {
			CheckAllowHtmlDraw(infoText);
		}
		public override bool AllowHtmlDraw {
			get { return allowHtmlDraw; }
		}
		void CheckAllowHtmlDraw(LabelInfoText infoText) {
			NodeEditableElement nodeEditableElement = infoText.Tag as NodeEditableElement;
			if (nodeEditableElement != null) {
				// A direct cast, so a node that is not a ClauseNode throws InvalidCastException
				// here.
				allowHtmlDraw = LabelInfoHelper.IsAllowHtmlDraw((ClauseNode)nodeEditableElement.Node);
			}
		}
		/// <summary>
		/// A Pressed result survives only for editor elements; a plain press on a value element is
		/// shown as Hot.
		/// </summary>
		protected internal override ObjectState CalcState() {
			ObjectState state = base.CalcState();
			if(state == ObjectState.Pressed && !LabelInfoHelper.IsEditorElement(this))
				return ObjectState.Hot;
			return state;
		}
	}
	/// <summary>
	/// Value element that carries an operand button: its width includes the button, and its args
	/// are flagged as having a child element.
	/// </summary>
	public class FilterOperandElementViewInfo : FilterValueElementViewInfo {
		public FilterOperandElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, elementType, skinProvider, width, location) {
		}
		public override int GetElementWidth(GraphicsCache cache, string text, Font font) {
			GInfo.AddGraphics(cache.Graphics, OwnerControl.ScaleDPI);
			try {
				// The button is measured with empty text, no format and the control's LookAndFeel;
				// for example, text 80 plus button 16 returns 96.
				int btnElementWidth = LabelInfoHelper.GetElementWidth(NodeElementType.OperandValueButton, OwnerControl.LookAndFeel, false, "", GInfo.Cache, font, null, false);
				int width = base.GetElementWidth(cache, text, font);
				return width + btnElementWidth;
			} finally {
				GInfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// If the hot-tracked item is an operand button lying inside this element's bounds, the
		/// element shows Hot too, so hovering the button also highlights its operand.
		/// </summary>
		protected internal override ObjectState CalcState() {
			ObjectState state = base.CalcState();
			FilterOperandButtonElementViewInfo btn = FilterViewInfo.OwnerControl.HotTrackItem as FilterOperandButtonElementViewInfo;
			if(btn != null && ItemBounds.Contains(btn.ItemBounds))
				return ObjectState.Hot;
			if (state == ObjectState.Pressed && !LabelInfoHelper.IsEditorElement(this) && ElementType == NodeElementType.Value)
				return ObjectState.Hot;
			return state;
		}
		protected override NodeElementInfoArgs CreateInfoArgs(GraphicsCache cache, Rectangle bounds, string text, StringFormat format) {
			NodeElementInfoArgs args = base.CreateInfoArgs(cache, bounds, text, format);
			args.HasChildElement = true;
			return args;
		}
	}
	/// <summary>
	/// Action button that is drawn only when visible, with a width fixed by its painter rather than
	/// by its text.
	/// </summary>
	public class FilterButtonElementViewInfo : FilterInteractiveElementViewInfo {
		public FilterButtonElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, elementType, skinProvider, width, location) {
		}
		protected override bool CanDrawElement() {
			return base.CanDrawElement() && CanDrawButton();
		}
		/// <summary>
		/// Visible when the mode is Always, or when the hot-tracked label view info is this
		/// element's own FilterViewInfo.
		/// </summary>
		protected virtual bool CanDrawButton() {
			return OwnerControl.ShowActionButtonMode == ShowActionButtonMode.Always ||
				FilterViewInfo.OwnerControl.HotTrackLabelInfoViewInfo == FilterViewInfo;
		}
		/// <summary>
		/// With no painter for the element type, it falls back to the inherited DrawButton instead
		/// of drawing per line.
		/// </summary>
		protected override void DrawContent(GraphicsCache cache, Font font, Color foreColor, StringFormat format) {
			if(ElementPainter == null) {
				DrawButton(cache);
				return;
			}
			base.DrawContent(cache, font, foreColor, format);
		}
		public override int GetElementWidth(GraphicsCache cache, string text, Font font) {
			return GetActionElementWidth();
		}
		/// <summary>
		/// Ensures the cache DPI before measuring; padding and size constraints are applied to a
		/// content width of zero.
		/// </summary>
		protected override int GetActionElementWidth() {
			GInfo.EnsureGraphicsCacheDPI(OwnerControl.ScaleDPI);
			if (ElementPainter == null)
				return base.GetActionElementWidth();
			return LabelInfoHelper.ApplyPaddingAndSizeConstraints(ElementType, ElementPainter, GInfo.Cache, 0);
		}
	}
	/// <summary>
	/// Button placed relative to its parent operand element's bounds, not by the normal flow
	/// layout.
	/// </summary>
	public class FilterOperandButtonElementViewInfo : FilterButtonElementViewInfo {
		/// <summary>
		/// Constructor location, subtracted as an offset when the position is computed.
		/// </summary>
		Point location;
		public FilterOperandButtonElementViewInfo(FilterLabelInfoViewInfo viewInfo, LabelInfoText infoText, NodeElementType elementType, ISkinProvider skinProvider, int width, Point location)
			: base(viewInfo, infoText, elementType, skinProvider, width, location) {
			this.location = location;
		}
		protected override bool CanDrawButton() { return true; }
		public Rectangle ParentElementBounds { get; set; }
		/// <summary>
		/// Does nothing until ParentElementBounds is assigned. The caller's x and y are ignored,
		/// and the computed local copies are passed, so the caller's flow cursor is left unchanged.
		/// </summary>
		public override void Calculate(GraphicsCache cache, Font font, int rowHeight, ref int x, ref int y) {
			if (ParentElementBounds.IsEmpty) return;
			Point pt = CalcPosition();
			int localX = pt.X;
			int localY = pt.Y;
			base.Calculate(cache, font, rowHeight, ref localX, ref localY);
		}
		/// <summary>
		/// In left-to-right layout x is the Value content left edge minus location.X; in
		/// right-to-left layout it is the right edge minus location.X minus the button width. For
		/// content X=100, Right=200, location.X=10 and width=16, this gives 90 and 174.
		/// </summary>
		Point CalcPosition() {
			GInfo.EnsureGraphicsCacheDPI(OwnerControl.ScaleDPI);
			Rectangle bounds = LabelInfoHelper.GetContentBounds(NodeElementType.Value, ParentElementBounds, OwnerControl.LookAndFeel, OwnerControl.ViewInfo.GInfo.Cache);
			int width = GetActionElementWidth();
			int localX = OwnerControl.FilterViewInfo.RightToLeft ? bounds.Right - location.X - width : bounds.X - location.X;
			int localY = ParentElementBounds.Y - location.Y;
			return new Point(localX, localY);
		}
		/// <summary>
		/// Hit-tests against the content bounds only, so the padding around the glyph does not
		/// count as a hit.
		/// </summary>
		public override bool IsContains(Point pt) {
			GInfo.EnsureGraphicsCacheDPI(OwnerControl.ScaleDPI);
			return LabelInfoHelper.GetContentBounds(ElementType, ItemBounds, OwnerControl.LookAndFeel, GInfo.Cache).Contains(pt);
		}
	}
	/// <summary>
	/// Per-draw data for NodeElementPainter: type, text and format are fixed at construction, while
	/// bounds, content and HTML flags can be set afterwards.
	/// </summary>
	public class NodeElementInfoArgs : StyleObjectInfoArgs {
		readonly NodeElementType type;
		readonly string text;
		readonly StringFormat format;
		/// <summary>
		/// Defaults: no cache, empty bounds, Normal state, empty text and no format.
		/// </summary>
		public NodeElementInfoArgs(NodeElementType elementType)
			: this(null, Rectangle.Empty, ObjectState.Normal, elementType, string.Empty, null) { }
		public NodeElementInfoArgs(GraphicsCache cache, Rectangle bounds, ObjectState state, NodeElementType type, string text, StringFormat format)
			: base(cache, bounds, null, state) {
			this.type = type;
			this.text = text;
			this.format = format;
		}
		public NodeElementType Type {
			get { return type; }
		}
		public string Text {
			get { return text; }
		}
		public StringFormat Format {
			get { return format; }
		}
		public bool HasChildElement { get; set; }
		public Rectangle ContentBounds { get; set; }
		public bool IsEmptyText { get; set; }
		public bool AllowHtmlDraw { get; set; }
		/// <summary>
		/// An empty color or a null font leaves the current appearance value in place.
		/// </summary>
		public void ApplyForeColorAndFont(Color color, Font font) {
			if (!color.IsEmpty) Appearance.ForeColor = color;
			if (font != null) Appearance.Font = font;
		}
		public void ApplyForeColorAndFont(AppearanceDefault appDefault) {
			ApplyForeColorAndFont(appDefault.ForeColor, appDefault.Font);
		}
		/// <summary>
		/// Collects the empty-text flag, right-to-left setting, computed state and HTML flag from
		/// the element view info in one step.
		/// </summary>
		public static NodeElementInfoArgs Create(FilterElementViewInfo elementViewInfo, GraphicsCache cache, Rectangle bounds, string text, StringFormat format) {
			bool isEmptyText = LabelInfoHelper.IsEmptyText(elementViewInfo.ElementType, text, elementViewInfo.OwnerControl.Model);
			bool rightToLeft = elementViewInfo.OwnerControl.FilterViewInfo.RightToLeft;
			ObjectState state = elementViewInfo.CalcState();
			return new NodeElementInfoArgs(cache, bounds, state, elementViewInfo.ElementType, text, format) {
				RightToLeft = rightToLeft,
				IsEmptyText = isEmptyText,
				AllowHtmlDraw = elementViewInfo.AllowHtmlDraw
			};
		}
		public static NodeElementInfoArgs Create(NodeElementType elementType, GraphicsCache cache) {
			return new NodeElementInfoArgs(cache, Rectangle.Empty, ObjectState.Normal, elementType, string.Empty, null);
		}
		public static NodeElementInfoArgs Create(NodeElementType elementType) {
			return new NodeElementInfoArgs(elementType);
		}
	}
	/// <summary>
	/// Adds the clause type so NodeComparisonOperationElementPainter can choose the glyph image.
	/// </summary>
	public class NodeComparisonOperationElementInfoArgs : NodeElementInfoArgs {
		readonly Data.Filtering.Helpers.ClauseType operationType;
		public NodeComparisonOperationElementInfoArgs(Data.Filtering.Helpers.ClauseType operationType, GraphicsCache cache, Rectangle bounds, ObjectState state, NodeElementType type, string text, StringFormat format) :
			base(cache, bounds, state, type, text, format) {
			this.operationType = operationType;
		}
		public Data.Filtering.Helpers.ClauseType OperationType {
			get { return this.operationType; }
		}
		public static NodeComparisonOperationElementInfoArgs Create(Data.Filtering.Helpers.ClauseType operationType, GraphicsCache cache, Rectangle bounds, ObjectState state, NodeElementType type, string text, StringFormat format, bool rightToLeft) {
			return new NodeComparisonOperationElementInfoArgs(operationType, cache, bounds, state, type, text, format) { RightToLeft = rightToLeft };
		}
	}
	/// <summary>
	/// Skin-based painter shared by all element view infos; subclasses override the skin element
	/// name, padding, image index or text drawing.
	/// </summary>
	public class NodeElementPainter : StyleObjectPainter {
		private readonly ISkinProvider skinProvider;
		public NodeElementPainter(ISkinProvider skinProvider) {
			this.skinProvider = skinProvider;
		}
		public ISkinProvider SkinProvider {
			get { return skinProvider; }
		}
		/// <summary>
		/// Requires e to be a NodeElementInfoArgs. The order matters: skin appearance first, then
		/// content bounds from padding, then the background, and text last unless CanDrawText
		/// refuses it.
		/// </summary>
		public override void DrawObject(ObjectInfoArgs e) {
			base.DrawObject(e);
			NodeElementInfoArgs info = e as NodeElementInfoArgs;
			UpdateElementInfoAppearance(info);
			UpdateElementInfoBounds(info);
			DrawBackground(info);
			if (CanDrawText(info.Type)) DrawText(info);
		}
		protected virtual void UpdateElementInfoBounds(NodeElementInfoArgs e) {
			e.ContentBounds = CalcContentBounds(e);
		}
		/// <summary>
		/// The skin's fore color and font override the caller's. For empty-placeholder text, the
		/// fore color comes from the skin's empty-text property and falls back to the current
		/// color.
		/// </summary>
		protected virtual void UpdateElementInfoAppearance(NodeElementInfoArgs e) {
			SkinElement element = GetBackgroundSkinElement(e.Type);
			if (element != null) {
				AppearanceDefault appDefault = new AppearanceDefault();
				element.ApplyForeColorAndFont(appDefault);
				e.ApplyForeColorAndFont(appDefault);
				if (e.IsEmptyText) {
					e.Appearance.ForeColor =
						element.Properties.GetColor(
							LabelInfoHelper.GetEmptyTextColorProperty(e.Type),
							e.Appearance.ForeColor);
				}
			}
		}
		public virtual bool CanDrawText(NodeElementType type) {
			return true;
		}
		/// <summary>
		/// Drawn only when a skin element exists and the index is non-negative;
		/// CalcSkinImageAllowedParts is a hook that returns All by default.
		/// </summary>
		protected virtual void DrawBackground(NodeElementInfoArgs e) {
			SkinElementInfo skinElementInfo = GetSkinElementInfo(e, CalcSkinImageAllowedParts(e.RightToLeft));
			if (skinElementInfo != null && skinElementInfo.ImageIndex >= 0) {
				ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, skinElementInfo);
			}
		}
		protected SkinElementInfo GetSkinElementInfo(NodeElementInfoArgs e, SkinImagePart imageParts = SkinImagePart.All) {
			SkinElement element = GetBackgroundSkinElement(e.Type);
			if (element != null) {
				int index = CalcSkinImageIndex(e);
				// An index beyond the frame count falls back to 1; for example, Selected (3) on a
				// three-frame image uses frame 1.
				if (element.HasImage && index >= element.Image.ImageCount)
					index = 1;
				return new SkinElementInfo(element) {
					Cache = e.Cache,
					Bounds = e.Bounds,
					ImageIndex = index,
					AllowedParts = imageParts
				};
			}
			return null;
		}
		/// <summary>
		/// Hot is tested before Pressed and Selected, so combined flags take the first match. The
		/// frames are 0 normal, 1 hot, 2 pressed and 3 selected.
		/// </summary>
		protected virtual int CalcSkinImageIndex(NodeElementInfoArgs e) {
			if ((e.State & ObjectState.Hot) == ObjectState.Hot)
				return 1;
			if ((e.State & ObjectState.Pressed) == ObjectState.Pressed)
				return 2;
			if ((e.State & ObjectState.Selected) == ObjectState.Selected)
				return 3;
			return 0;
		}
		protected virtual SkinImagePart CalcSkinImageAllowedParts(bool rightToLeft) {
			return SkinImagePart.All;
		}
		/// <summary>
		/// The HTML path uses StringPainter and ignores Format.
		/// </summary>
		void DrawText(NodeElementInfoArgs e) {
			if (e.AllowHtmlDraw) {
				StringPainter.Default.DrawString(e.Cache, e.Appearance, e.Text, e.ContentBounds);
				return;
			}
			e.Appearance.DrawString(e.Cache, e.Text, e.ContentBounds, e.Format);
		}
		/// <summary>
		/// Grows the client to at least the skin element's minimum size before asking the skin
		/// painter for outer bounds; without a skin element, padding is added through CalcBounds.
		/// </summary>
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
			NodeElementInfoArgs info = e as NodeElementInfoArgs;
			SkinElementInfo skinElementInfo = GetSkinElementInfo(info);
			if (skinElementInfo != null) {
				Rectangle skinElementMinBounds = SkinElementPainter.Default.CalcObjectMinBounds(skinElementInfo);
				client.Width = Math.Max(client.Width, skinElementMinBounds.Width);
				client.Height = Math.Max(client.Height, skinElementMinBounds.Height);
				return SkinElementPainter.Default.CalcBoundsByClientRectangle(skinElementInfo, client);
			}
			return CalcBounds(info, client);
		}
		/// <summary>
		/// Inverse of CalcContentBounds: padding (4,3,4,3) on client (10,10,50,20) gives
		/// (6,7,58,26).
		/// </summary>
		public Rectangle CalcBounds(NodeElementInfoArgs args, Rectangle client) {
			Padding padding = GetPadding(args);
			Rectangle res = client;
			res.X -= padding.Left;
			res.Y -= padding.Top;
			res.Height += padding.Vertical;
			res.Width += padding.Horizontal;
			return res;
		}
		public virtual Rectangle CalcContentBounds(NodeElementInfoArgs e) {
			Padding padding = GetPadding(e);
			Rectangle res = e.Bounds;
			res.X += padding.Left;
			res.Y += padding.Top;
			res.Height -= padding.Vertical;
			res.Width -= padding.Horizontal;
			return res;
		}
		/// <summary>
		/// Uses the skin content margins, mirrored for right-to-left and scaled to the cache factor
		/// inside the DPI-change scope, or the default padding when there are none.
		/// </summary>
		protected virtual Padding GetPadding(NodeElementInfoArgs e) {
			SkinElement elem = GetBackgroundSkinElement(e.Type);
			if (elem == null || elem.ContentMargins == null)
				return GetDefaultPadding(e);
			using (var dpiChange = SafeForcedSkinElementDpiChange.Create(elem, e.Cache.ScaleFactor, false)) {
				return elem.ContentMargins.GetRightToLeft(e.RightToLeft).ToPadding();
			}
		}
		protected virtual Padding GetDefaultPadding(NodeElementInfoArgs e) {
			return Padding.Empty;
		}
		protected SkinElement GetBackgroundSkinElement(NodeElementType elementType) {
			return CommonSkins.GetSkin(skinProvider)[GetBackgroundSkinElementName(elementType)];
		}
		/// <summary>
		/// Element types not listed get a null name.
		/// </summary>
		protected virtual string GetBackgroundSkinElementName(NodeElementType elementType) {
			switch (elementType) {
				case NodeElementType.Property:
					return CommonSkins.SkinFilterPanelProperty;
				case NodeElementType.Operation:
				case NodeElementType.AggregateOperation:
					return CommonSkins.SkinFilterPanelName;
				case NodeElementType.Group:
					return CommonSkins.SkinFilterPanelGroupNode;
				case NodeElementType.Expression:
					return CommonSkins.SkinFilterPanelProperty;
				default:
					return null;
			}
		}
	}
	/// <summary>
	/// Glyph-only painter: the image index follows the operation, and Greater/Less and their
	/// -OrEqual forms swap frames under right-to-left; other operations use frame 0.
	/// </summary>
	public class NodeComparisonOperationElementPainter : NodeElementPainter {
		public NodeComparisonOperationElementPainter(ISkinProvider skinProvider)
			: base(skinProvider) {
		}
		public override bool CanDrawText(NodeElementType type) {
			return false;
		}
		protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
			return CommonSkins.SkinFilterPanelComparisonGlyph;
		}
		protected override int CalcSkinImageIndex(NodeElementInfoArgs e) {
			NodeComparisonOperationElementInfoArgs info = e as NodeComparisonOperationElementInfoArgs;
			if (info != null) {
				switch (info.OperationType) {
					case DevExpress.Data.Filtering.Helpers.ClauseType.Equals:
						return 0;
					case DevExpress.Data.Filtering.Helpers.ClauseType.DoesNotEqual:
						return 1;
					case DevExpress.Data.Filtering.Helpers.ClauseType.Greater:
						return e.RightToLeft ? 3 : 2;
					case DevExpress.Data.Filtering.Helpers.ClauseType.Less:
						return e.RightToLeft ? 2 : 3;
					case DevExpress.Data.Filtering.Helpers.ClauseType.GreaterOrEqual:
						return e.RightToLeft ? 5 : 4;
					case DevExpress.Data.Filtering.Helpers.ClauseType.LessOrEqual:
						return e.RightToLeft ? 4 : 5;
				}
			}
			return 0;
		}
	}
	/// <summary>
	/// Separator painter with no text whose bounds always come from padding; the default (2,3,2,3)
	/// is scaled by the cache factor when one is set, else by the default scale.
	/// </summary>
	public class NodeSeparatorElementPainter : NodeElementPainter {
		public NodeSeparatorElementPainter(ISkinProvider skinProvider)
			: base(skinProvider) {
		}
		public override bool CanDrawText(NodeElementType type) {
			return false;
		}
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
			return CalcBounds(e as NodeElementInfoArgs, client);
		}
		protected override Padding GetDefaultPadding(NodeElementInfoArgs e) {
			Padding padding = new Padding(2, 3, 2, 3);
			return e.Cache.ScaleFactor.HasValue ? ScaleUtils.ScalePadding(padding, e.Cache.ScaleFactor.Value) : ScaleUtils.ScalePadding(padding);
		}
		protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
			return CommonSkins.SkinFilterPanelSeparatorSpace;
		}
	}
	/// <summary>
	/// Word-separator painter with a wider default padding of (4,3,4,3), scaled the same way.
	/// </summary>
	public class NodeSeparatorWordElementPainter : NodeElementPainter {
		public NodeSeparatorWordElementPainter(ISkinProvider skinProvider)
			: base(skinProvider) {
		}
		protected override Padding GetDefaultPadding(NodeElementInfoArgs e) {
			Padding padding = new Padding(4, 3, 4, 3);
			return e.Cache.ScaleFactor.HasValue ? ScaleUtils.ScalePadding(padding, e.Cache.ScaleFactor.Value) : ScaleUtils.ScalePadding(padding);
		}
		protected override string GetBackgroundSkinElementName(NodeElementType elementType) {
			return CommonSkins.SkinFilterPanelSeparatorWord;
		}
	}
}
