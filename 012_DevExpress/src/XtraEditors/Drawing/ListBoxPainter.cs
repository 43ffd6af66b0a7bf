/*
 * Paints list box controls. The view info may take over border and background drawing, which it
 * signals by returning true. Visible items are then drawn inside a clip set to ContentRect,
 * followed by the scroll corner square. Each item passes through a custom-draw event whose default
 * action draws it with the view info's item painter and then draws its action glyphs.
 * ListBoxItemObjectInfoArgs is a single args object that is refilled from each ItemInfo and partly
 * reset after every draw.
 */
using System.Drawing;
using System.Windows.Forms;
using System.Collections;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Frames;
using DevExpress.Accessibility;
namespace DevExpress.XtraEditors.Drawing {
	public class BaseListBoxPainter : BaseControlPainter {
		public static readonly BaseListBoxPainter Instance = new BaseListBoxPainter();
		protected override void DrawBorder(ControlGraphicsInfoArgs info) {
			BaseListBoxViewInfo blinfo = info.ViewInfo as BaseListBoxViewInfo;
			// A true result means the view info drew the border, so base border drawing is
			// skipped.
			if(blinfo != null && blinfo.ProcessDrawBorder(info)) return;
			base.DrawBorder(info);
		}
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			// Order matters: the background is filled, then items and the scroll square are
			// painted over it.
			base.DrawContent(info);
			DrawBackground(info);
			DrawVisibleItems(info);
			DrawScrollSquareRectangle(info.ViewInfo as BaseListBoxViewInfo, info);
		}
		private void DrawBackground(ControlGraphicsInfoArgs info) {
			BaseListBoxViewInfo vi = info.ViewInfo as BaseListBoxViewInfo;
			if(vi != null && vi.ProcessDrawBackground(info)) return;
			info.ViewInfo.PaintAppearance.FillRectangle(info.Cache, info.ViewInfo.ContentRect);
		}
		protected virtual void DrawVisibleItems(ControlGraphicsInfoArgs info) {
			BaseListBoxViewInfo blInfo = info.ViewInfo as BaseListBoxViewInfo;
			// The clip keeps items inside ContentRect; the finally block restores the previous
			// clip even if an item draw throws.
			DevExpress.Utils.Drawing.GraphicsClipState state = info.Cache.ClipInfo.SaveClip();
			info.Cache.ClipInfo.SetClip(info.ViewInfo.ContentRect);
			try {
				if(blInfo.VisibleItems.Count > 0) {
					// Iterates over a copy, so changes to VisibleItems during drawing, such as
					// from a custom-draw handler, do not disturb the loop.
					ArrayList items = new ArrayList(blInfo.VisibleItems);
					foreach(BaseListBoxViewInfo.ItemInfo itemInfo in items) {
						DrawItem(info, itemInfo);
					}
				}
				else
					blInfo.CustomDrawEmptyForeground(new ListBoxDrawEmptyForegroundEventArgs(info.Cache, blInfo));
			} finally {
				info.Cache.ClipInfo.RestoreClipRelease(state);
			}
		}
		protected void DrawItem(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo) {
			ListBoxDrawItemEventArgs e = CreateDrawItemEventArgs(info, itemInfo);
			// Action info is calculated before the custom-draw handler runs, so both the handler
			// and the default draw see it.
			e.ViewInfo.CalcItemActionInfo(info.Cache, itemInfo);
			e.SetDefaultDraw(delegate(BaseEditCustomDrawArgs args) {
				DrawItemCore(info, itemInfo, e);
				DrawItemAction(info, itemInfo, e);
			});
			((BaseListBoxViewInfo)info.ViewInfo).CustomDrawItem(e);
			// The handler runs first; DefaultDraw is invoked afterward on the same args.
			e.DefaultDraw();
		}
		protected virtual void DrawItemAction(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
			// Null or empty action info draws nothing.
			if(itemInfo.ActionInfo == null || itemInfo.ActionInfo.Count == 0) return;
			for(int i = 0; i < itemInfo.ActionInfo.Count; i++) {
				ListItemActionInfo act = itemInfo.ActionInfo[i];
				ObjectPainter.DrawObject(info.Cache, act.Painter, act);
			}
		}
		protected virtual void DrawItemCore(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo, ListBoxDrawItemEventArgs e) {
			BaseListBoxViewInfo baseInfo = info.ViewInfo as BaseListBoxViewInfo;
			// The view info's shared args are borrowed for this item. The finally block resets the
			// skin-background flag and clears the cache and paint appearance, so nothing carries
			// over to the next item.
			baseInfo.ListBoxItemInfoArgs.Cache = info.Cache;
			baseInfo.ListBoxItemInfoArgs.AssignFromItemInfo(itemInfo);
			baseInfo.ListBoxItemInfoArgs.AllowDrawSkinBackground = e.AllowDrawSkinBackground;
			try {
				baseInfo.ListBoxItemPainter.DrawObject(baseInfo.ListBoxItemInfoArgs);
			}
			finally {
				baseInfo.ListBoxItemInfoArgs.AllowDrawSkinBackground = true;
				baseInfo.ListBoxItemInfoArgs.Cache = null;
				baseInfo.ListBoxItemInfoArgs.PaintAppearance = null;
			}
		}
		public virtual void DrawScrollSquareRectangle(BaseListBoxViewInfo vi, ControlGraphicsInfoArgs info) {
			// Nothing is filled when there is no scroll corner rectangle.
			if(vi == null || vi.ScrollSquareRectangle.IsEmpty) return;
			info.Cache.FillRectangle(vi.GetSystemColor(SystemColors.Control), vi.ScrollSquareRectangle);
		}
		protected ListBoxDrawItemEventArgs CreateDrawItemEventArgs(ControlGraphicsInfoArgs info, BaseListBoxViewInfo.ItemInfo itemInfo) {
			ListBoxDrawItemEventArgs ev = new ListBoxDrawItemEventArgs(info.Cache, itemInfo);
			ev.ViewInfo = info.ViewInfo as BaseListBoxViewInfo;
			return ev;
		}
	}
	public class ListBoxItemObjectInfoArgs : ObjectInfoArgs {
		string itemText, searchMember;
		Rectangle textRect, actionBounds;
		AppearanceObject paintAppearance;
		BaseListBoxViewInfo viewInfo;
		DrawItemState itemState;
		int highlightCharsCount;
		bool allowDrawSkinBackground;
		ContextItemCollectionViewInfo contextButtonsViewInfo;
		TileItemViewInfo tileItemInfo;
		/// <summary>
		/// Null means this item has no HTML-draw override, and IsHtmlDrawText then falls back to
		/// the view info's setting.
		/// </summary>
		private bool? dataItemHtmlDraw;
		/// <summary>
		/// The owner control must be a BaseListBoxControl, since its ItemPadding seeds Padding.
		/// Skin background drawing starts enabled.
		/// </summary>
		public ListBoxItemObjectInfoArgs(BaseListBoxViewInfo viewInfo, GraphicsCache cache, Rectangle bounds) : base(cache, bounds, ObjectState.Normal) {
			this.itemText = string.Empty;
			actionBounds = textRect = Rectangle.Empty;
			this.viewInfo = viewInfo;
			this.allowDrawSkinBackground = true;
			Padding = ((BaseListBoxControl)ViewInfo.OwnerControl).ItemPadding;
		}
		public Padding Padding { get; set; }
		public TileItemViewInfo TileItemInfo { get { return tileItemInfo; } }
		protected internal virtual bool IsHtmlDrawText {
			get { return dataItemHtmlDraw.GetValueOrDefault(ViewInfo.GetHtmlDrawText()); }
		}
		protected internal virtual object GetHtmlContext() {
			return ViewInfo.GetHtmlContext();
		}
		public bool DrawFocusRect { get { return ViewInfo.DrawFocusRect; } }
		public string ItemText { get { return itemText; } set { itemText = value; } }
		public string SearchMember { get { return searchMember; } set { searchMember = value; } }
		public int HighlightCharsCount { get { return highlightCharsCount; } set { highlightCharsCount = value; } }
		public Rectangle TextRect { get { return textRect; } set { textRect = value; } }
		public Rectangle ActionBounds { get { return actionBounds; } set { actionBounds = value; } }
		public AppearanceObject PaintAppearance { get { return paintAppearance; } set { paintAppearance = value; } }
		public BaseListBoxViewInfo ViewInfo { get { return viewInfo; } }
		public DrawItemState ItemState { get { return itemState; } set { itemState = value; } }
		public bool AllowDrawSkinBackground { get { return allowDrawSkinBackground; } set { allowDrawSkinBackground = value; } }
		public ContextItemCollectionViewInfo ContextButtonsViewInfo { get { return contextButtonsViewInfo; } set { contextButtonsViewInfo = value; } }
		public virtual void AssignFromItemInfo(BaseListBoxViewInfo.ItemInfo item) {
			var lb = item.ListBoxControl;
			if(lb != null) {
				// Only controls with a data items lookup set the override: a lookup hit supplies
				// its IsHtmlDraw, and a miss supplies the control's forced HTML setting.
				if(lb.HasDataItemsLookup) {
					var color = lb.GetDataItemsLookupItem(item.Item);
					this.dataItemHtmlDraw = color != null ? color.IsHtmlDraw : lb.GetForceHtmlDraw();
				}
				searchMember = lb.GetSearchMember(item.Item);
			}
			itemText = item.Text;			
			textRect = item.TextRect;
			itemState = item.State;
			paintAppearance = item.PaintAppearance;
			this.Bounds = item.Bounds;			
			HighlightCharsCount = item.HighlightCharsCount;
			// ActionBounds is empty when the item has no action info.
			actionBounds = item.ActionInfo == null ? Rectangle.Empty : item.ActionInfo.Bounds;
			// Reset to true here; DrawItemCore then sets it from the draw-item event args.
			allowDrawSkinBackground = true;
			contextButtonsViewInfo = item.contextButtonsViewInfo;
			tileItemInfo = item.TileItemInfo;
		}
	}
}
