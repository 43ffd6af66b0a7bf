/*
 * Supplies list box helpers for tile layout, HTML templates and glyph drawing. A tile template
 * engine lays out list box items with 2-pixel padding and no item borders, and clips them to the
 * list box content rectangle. An HTML context turns mouse input on HTML-templated items into list
 * box events, then marks the affected item dirty and repaints only its bounds. The same context
 * reads bound field values for templates. The style and check view infos hold drawing state and
 * hand it to a painter.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Html;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Html.Painters;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.TableLayout;
using DevExpress.XtraEditors.Styles;

namespace DevExpress.XtraEditors.ViewInfo {
	/// <summary>
	/// Ties the generic tile template engine to a list box. The three factory overrides supply list
	/// box specific properties, view info and painter.
	/// </summary>
	class ListBoxTileEngine : TileTemplateEngine {
		public BaseListBoxControl ListBox { get; private set; }
		public ListBoxTileEngine(BaseListBoxControl control) : base(control) { ListBox = control; }
		protected override TileTemplateEngineProperties CreateProperties() {
			return new ListBoxTileEngineProperties();
		}
		protected override TileTemplateEngine.TileEngineViewInfo CreateViewInfo() {
			return new ListBoxTileEngineViewInfo(this);
		}
		protected override TileControlPainter CreatePainter() {
			return new DevExpress.XtraEditors.Drawing.ListBoxTileEnginePainter();
		}
		class ListBoxTileEngineProperties : TileTemplateEngineProperties {
			public ListBoxTileEngineProperties() {
				// Two pixels on every side of each item; borders are never drawn.
				ItemPadding = new Padding(2);
				ItemBorderVisibility = TileItemBorderVisibility.Never;
			}
		}
		class ListBoxTileEngineViewInfo : TileTemplateEngine.TileEngineViewInfo { 
			ListBoxTileEngine Engine { get; set; }
			public ListBoxTileEngineViewInfo(ListBoxTileEngine control) : base(control) { Engine = control; }
			/// <summary>
			/// Groups are clipped to the list box view info's content rectangle, not to the
			/// engine's own bounds.
			/// </summary>
			public override System.Drawing.Rectangle GroupsClipBounds { get { return Engine.ListBox.ViewInfo.ContentRect; } }
		}
	}
}

namespace DevExpress.XtraEditors.ViewInfo {
	public class ListBoxControlContextButtonCustomizeEventArgs : EventArgs {
		object item;
		public ListBoxControlContextButtonCustomizeEventArgs(object item, ContextItem contextItem) {
			this.item = item;
			ContextItem = contextItem;
		}
		public ContextItem ContextItem { get; private set; }
		public object Item { get { return item; } }
	}

	#region html

	public class ListBoxHtmlContext : DxHtmlContext, TableLayout.IHtmlRowValueProvider {
		public ListBoxHtmlContext(BaseListBoxControl control) {
			ListBox = control;
		}
		public BaseListBoxControl ListBox { get; private set; }
		protected override object SenderCore { get { return this.ListBox; } }
		protected override object GetContainerCore() {
			return DxHtmlBinderHelper.FindContainer(ListBox);
		}
		protected override void SetCursor(DxHtmlElementBase element) {
			ListBox.Cursor = GetCursor(element);
		}
		protected override DxHtmlElementMouseEventArgs CreateMouseEventArgs(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
			// The hit root's client is cast to TemplatedItem, and its Index becomes the item index
			// carried by the event args. A client of any other type makes the cast throw.
			int index = ((TableLayout.TemplatedItem)hitInfo.Root.Client).Index;
			return new ListBoxHtmlElementMouseEventArgs(ListBox, hitInfo, e, index);
		}
		/// <summary>
		/// Mouse down and up go through this handled variant. RaiseMouseDownCore and
		/// RaiseMouseUpCore cast to ListBoxHtmlElementHandledMouseEventArgs, so they depend on
		/// these callbacks creating it.
		/// </summary>
		protected DxHtmlElementMouseEventArgs CreateHandledMouseEventArgs(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
			int index = ((TableLayout.TemplatedItem)hitInfo.Root.Client).Index;
			return new ListBoxHtmlElementHandledMouseEventArgs(ListBox, hitInfo, e, index);
		}
		/// <summary>
		/// Blur, focus, load and double-click are accepted but raise nothing on the list box.
		/// </summary>
		protected override void RaiseBlurCore(DxHtmlElementEventArgs e) {
		}
		protected override void RaiseFocusCore(DxHtmlElementEventArgs e) {
		}
		protected override void RaiseLoadCore(DxHtmlElementEventArgs e) {
		}
		protected override void OnMouseDownCallback(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
			RaiseMouseDown(CreateHandledMouseEventArgs(hitInfo, e));
		}
		protected override void OnMouseUpCallback(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
			RaiseMouseUp(CreateHandledMouseEventArgs(hitInfo, e));
		}
		protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
			ListBox.RaiseHtmlElementMouseOver((ListBoxHtmlElementMouseEventArgs)e);
			// After the list box event, the item under the pointer is re-rendered so
			// hover-dependent HTML styles update.
			UpdateHtmlClientItem(e.RootElement.Client);
		}
		protected override void RaiseMouseMoveCore(DxHtmlElementMouseEventArgs e) {
			ListBox.RaiseHtmlElementMouseMove((ListBoxHtmlElementMouseEventArgs)e);
			UpdateHtmlClientItem(e.RootElement.Client);
		}
		protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
			ListBox.RaiseHtmlElementMouseOut((ListBoxHtmlElementMouseEventArgs)e);
			UpdateHtmlClientItem(e.RootElement.Client);
		}
		protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
			ListBox.RaiseHtmlElementMouseClick((ListBoxHtmlElementMouseEventArgs)e);
		}
		protected override void RaiseMouseDoubleClickCore(DxHtmlElementMouseEventArgs e) {
		}
		protected override void RaiseMouseDownCore(DxHtmlElementMouseEventArgs e) {
			ListBox.RaiseHtmlElementMouseDown((ListBoxHtmlElementHandledMouseEventArgs)e);
			UpdateHtmlClientItem(e.RootElement.Client);
		}
		protected override void RaiseMouseUpCore(DxHtmlElementMouseEventArgs e) {
			ListBox.RaiseHtmlElementMouseUp((ListBoxHtmlElementHandledMouseEventArgs)e);
		}
		public override bool GetRightToLeft() {
			return this.ListBox.IsRightToLeft;
		}
		/// <summary>
		/// Finds the item info by the client's index. Nothing happens when there is no info, no
		/// tile info, or no HTML element. The lookup assumes the client is a TemplatedItem.
		/// </summary>
		void UpdateHtmlClientItem(IDxHtmlClient client) {
			TableLayout.TemplatedItem item = client as TableLayout.TemplatedItem;
			BaseListBoxViewInfo.ItemInfo info = ListBox.ViewInfo.GetItemByIndex(item.Index);
			var tileItemInfo = info?.TileItemInfo;
			if(tileItemInfo != null && tileItemInfo.HtmlElement != null) {
				// The dirty flag forces the item's HTML to be rebuilt, and invalidating just its
				// bounds limits the repaint to that one item.
				tileItemInfo.SetHtmlDirty();
				ListBox.Invalidate(tileItemInfo.Bounds);
			}
		}
		#region IHtmlRowValueProvider Members
		string DevExpress.XtraEditors.TableLayout.IHtmlRowValueProvider.GetHtmlDisplayValue(int rowIndex, string fieldName) {
			// In design mode there is no data to show, so the field name itself is returned as the
			// text.
			if(ListBox.IsDesignMode) return fieldName;
			string editText; object value; object displayValue;
			// GetBoundData fills all three outputs: the display-value method returns the edit
			// text, while GetHtmlValue returns the display value.
			ListBox.ViewInfo.GetBoundData(rowIndex, fieldName, out editText, out value, out displayValue);
			return editText;
		}
		object DevExpress.XtraEditors.TableLayout.IHtmlRowValueProvider.GetHtmlValue(int rowIndex, string fieldName) { return GetHtmlValue(rowIndex, fieldName); }
		/// <summary>
		/// Virtual, so a derived context can supply other values for templates.
		/// </summary>
		protected virtual object GetHtmlValue(int rowIndex, string fieldName) {
			string editText; object value; object displayValue;
			ListBox.ViewInfo.GetBoundData(rowIndex, fieldName, out editText, out value, out displayValue);
			return displayValue;
		}
		object DevExpress.XtraEditors.TableLayout.IHtmlRowValueProvider.GetHtmlImages() { return ListBox.HtmlImages; }
		#endregion
	}

	#endregion

	#region StyleObjectViewInfo
	public class StyleObjectViewInfo {
		DevExpress.Utils.Drawing.StyleObjectInfoArgs infoArgs;
		/// <summary>
		/// The info args come from a virtual factory called in the constructor. A subclass override
		/// therefore runs before the subclass constructor body, which is what lets
		/// CheckObjectViewInfo fill check-specific fields.
		/// </summary>
		public StyleObjectViewInfo(bool enabled) {
			this.infoArgs = CreateStyleObjectInfoArgs();
			// Disabled is OR-ed into the state bits; Enabled tests the same bit.
			if(!enabled) InfoArgs.State |= ObjectState.Disabled;
		}
		public virtual bool HitTest(Point point) {
			// Without args there is nothing to hit-test, so any point misses.
			if(infoArgs == null) return false;
			return InfoArgs.Bounds.Contains(point);
		}
		public virtual bool Enabled { get { return (InfoArgs.State & ObjectState.Disabled) == 0; } }
		public DevExpress.Utils.Drawing.StyleObjectInfoArgs InfoArgs { get { return infoArgs; } }
		protected virtual DevExpress.Utils.Drawing.StyleObjectInfoArgs CreateStyleObjectInfoArgs() {
			return new DevExpress.Utils.Drawing.StyleObjectInfoArgs((GraphicsCache)null);
		}
		public virtual void Paint(DevExpress.Utils.Drawing.ObjectPainter painter, GraphicsCache cache, AppearanceObject appearance) {
			// The cache is attached only for this draw. The finally block detaches it even if
			// DrawObject throws, while BackAppearance stays set.
			InfoArgs.Cache = cache;
			InfoArgs.BackAppearance = appearance;
			try {
				painter.DrawObject(InfoArgs);
			}
			finally {
				InfoArgs.Cache = null;
			}
		}
	}
	#endregion

	#region CheckObjectViewInfo
	public class CheckObjectViewInfo : StyleObjectViewInfo {
		/// <summary>
		/// Copies the check state, style and the three pictures into the check args before any
		/// painting.
		/// </summary>
		public CheckObjectViewInfo(bool enabled, CheckState checkState, DevExpress.XtraEditors.Controls.CheckStyles checkStyle, Image pictureChecked,
			Image pictureUnchecked, Image pictureGrayed) : base(enabled) {
			InfoArgs.CheckState = checkState;
			InfoArgs.CheckStyle = checkStyle;
			InfoArgs.PictureChecked = pictureChecked;
			InfoArgs.PictureUnchecked = pictureUnchecked;
			InfoArgs.PictureGrayed = pictureGrayed;
			InfoArgs.GlyphAlignment = HorzAlignment.Center;
			// Default check images are attached only when the painter reports they are required;
			// otherwise the field is null.
			InfoArgs.DefaultImages = Utils.Drawing.CheckObjectPainter.RequireDefaultImages(InfoArgs) ? BaseCheckedListBoxControl.DefaultCheckImages : null;
		}
		/// <summary>
		/// This cast is valid because the factory override below always creates
		/// CheckObjectInfoArgs.
		/// </summary>
		public new Utils.Drawing.CheckObjectInfoArgs InfoArgs { get { return (Utils.Drawing.CheckObjectInfoArgs)base.InfoArgs; } }
		protected override Utils.Drawing.StyleObjectInfoArgs CreateStyleObjectInfoArgs() {
			return new Utils.Drawing.CheckObjectInfoArgs((AppearanceObject)null);
		}
	}
	#endregion
}
