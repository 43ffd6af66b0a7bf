/*
 * Provides a combo box editor item whose dropdown lists most-recently-used filters, each pairing
 * display text with a filter object. RepositoryItemMruFilterCombo wraps an IMRUFilterPopup source,
 * and every editor and clone it creates shares that source. EnsureFilterPanelInfo supplies panel
 * info. When that info reports IsVisual, the item hands measuring and drawing of dropdown rows to
 * the filter panel, using the criteria the source returns for each item and adding the list
 * painter's item padding. Removing an item takes it out of the source and, once panel info is set,
 * out of the filter panel as well.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Data.Filtering;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Internal {
	[
	ToolboxItem(false),
	EditorBrowsable(EditorBrowsableState.Never),
	]
	public class MRUFilterPopupItem<TFilter> where TFilter : class {
		/// <summary>
		/// ToString returns this text, so list controls show it as the row caption.
		/// </summary>
		public readonly string DisplayText;
		public readonly TFilter Filter;
		public MRUFilterPopupItem(string displayText, TFilter filter) {
			Filter = filter;
			DisplayText = displayText;
		}
		public override string ToString() {
			return DisplayText;
		}
	}
	[
	ToolboxItem(false),
	EditorBrowsable(EditorBrowsableState.Never),
	]
	public sealed class RepositoryItemMruFilterCombo<TFilter> : RepositoryItemComboBox where TFilter : class {
		/// <summary>
		/// Passed unchanged to every editor and clone this item creates, so they all read and
		/// remove from one source.
		/// </summary>
		readonly IMRUFilterPopup<TFilter> filter;
		/// <summary>
		/// Null until EnsureFilterPanelInfo is called; while null, IsVisual is false and rows are
		/// measured and drawn as in a plain combo box.
		/// </summary>
		FilterPanelInfoArgsBase filterPanelInfo;
		public RepositoryItemMruFilterCombo(IMRUFilterPopup<TFilter> filter) {
			this.filter = filter;
		}
		public void EnsureFilterPanelInfo(FilterPanelInfoArgsBase filterPanelInfo) {
			this.filterPanelInfo = filterPanelInfo;
		}
		public sealed override BaseEdit CreateEditor() {
			return new MruFilterCombo<TFilter>(filter);
		}
		/// <summary>
		/// The clone is built with the same filter source; filterPanelInfo is not passed to the
		/// constructor.
		/// </summary>
		protected sealed override RepositoryItem CreateRepositoryItem() {
			return new RepositoryItemMruFilterCombo<TFilter>(filter);
		}
		internal void RemoveFilterItem(MRUFilterPopupItem<TFilter> filterItem) {
			filter.Remove(filterItem);
			// Remove runs before GetCriteria, so the criteria is requested for an item the source
			// has already dropped.
			if(filterPanelInfo != null) {
				CriteriaOperator criteria = filter.GetCriteria(filterItem);
				FilterPanel.RemoveItem(criteria);
			}
		}
		internal bool IsVisual {
			get {
				return filterPanelInfo != null && filterPanelInfo.IsVisual;
			}
		}
		/// <summary>
		/// Dereferences filterPanelInfo without a check; every caller first tests IsVisual or
		/// filterPanelInfo for null.
		/// </summary>
		FilterPanel FilterPanel {
			get {
				return filterPanelInfo.FilterPanel;
			}
		}
		/// <summary>
		/// Reports a measure handler whenever rows are drawn visually, even if no user handler is
		/// attached.
		/// </summary>
		protected internal override bool IsMeasureItemAssigned {
			get {
				return base.IsMeasureItemAssigned || IsVisual;
			}
		}
		protected internal override void RaiseMeasureItem(MeasureItemEventArgs e) {
			base.RaiseMeasureItem(e);
			// The index guard skips rows beyond Items; the cast assumes the event args are
			// list-box measure args.
			if(IsVisual && e.Index < Items.Count) {
				MRUFilterPopupItem<TFilter> filterItem = Items[e.Index] as MRUFilterPopupItem<TFilter>;
				DevExpress.XtraEditors.ListControls.ListBoxMeasureItemEventArgs args = (DevExpress.XtraEditors.ListControls.ListBoxMeasureItemEventArgs)e;
				Size size = FilterPanel.MeasureItem(args.Cache, filter.GetCriteria(filterItem));
				// An empty size keeps the height set by the base handler. For a 120x18 criteria
				// size and 2 px padding on each side, the row becomes 124 wide and 22 high.
				if(!size.IsEmpty) {
					Padding padding = GetItemPadding(args.ViewInfo);
					e.ItemHeight = size.Height + padding.Vertical;
					e.ItemWidth = size.Width + padding.Horizontal;
				}
			}
		}
		protected internal override void RaiseDropDownCustomDrawItem(DevExpress.XtraEditors.ListBoxDrawItemEventArgs e) {
			base.RaiseDropDownCustomDrawItem(e);
			// A user handler that sets Handled keeps the default drawing. Otherwise background,
			// filter text and actions are drawn in that order, and Handled is set so the default
			// drawing is skipped.
			if(!e.Handled && IsVisual) {
				DevExpress.XtraEditors.ViewInfo.BaseListBoxViewInfo.ItemInfo itemInfo = e.GetItemInfo() as DevExpress.XtraEditors.ViewInfo.BaseListBoxViewInfo.ItemInfo;
				DrawItemBackground(e, itemInfo);
				DrawFilterItem(e, itemInfo);
				DrawItemActions(e, itemInfo);
				e.Handled = true;
			}
		}
		Padding GetItemPadding(BaseListBoxViewInfo viewInfo) {
			return viewInfo.ListBoxItemPainter.GetItemPadding(viewInfo.ListBoxItemInfoArgs);
		}
		void DrawItemBackground(ListBoxDrawItemEventArgs e, BaseListBoxViewInfo.ItemInfo itemInfo) {
			ListBoxDrawItemEventArgs.DrawItemBackground(e, itemInfo);
		}
		void DrawFilterItem(ListBoxDrawItemEventArgs e, BaseListBoxViewInfo.ItemInfo itemInfo) {
			MRUFilterPopupItem<TFilter> filterItem = e.Item as MRUFilterPopupItem<TFilter>;
			Padding padding = GetItemPadding(e.ViewInfo);
			// The text area is the item bounds inset by the padding. Bounds (0,0,200,24) with 3 px
			// padding give (3,3,194,18).
			Rectangle textBounds = new Rectangle(itemInfo.Bounds.X + padding.Left, itemInfo.Bounds.Y + padding.Top,
				itemInfo.Bounds.Width - padding.Horizontal, itemInfo.Bounds.Height - padding.Vertical);
			// Only selected rows give up width to the item actions.
			if((e.State & DrawItemState.Selected) != 0)
				textBounds.Width = textBounds.Width - GetActionMinSize(e, itemInfo).Width;
			FilterPanel.DrawItem(e, filter.GetCriteria(filterItem), textBounds);
		}
		/// <summary>
		/// Sums the minimum widths of all actions, keeps the tallest height, and adds the action
		/// padding once per side. Two 16 px actions with padding 2 give a width of 36.
		/// </summary>
		Size GetActionMinSize(ListBoxDrawItemEventArgs e, DevExpress.XtraEditors.ViewInfo.BaseListBoxViewInfo.ItemInfo itemInfo) {
			if(itemInfo.ActionInfo == null || itemInfo.ActionInfo.Count == 0)
				return Size.Empty;
			int width = 0;
			int height = 0;
			for(int i = 0; i < itemInfo.ActionInfo.Count; i++) {
				DevExpress.XtraEditors.Drawing.ListItemActionInfo actionInfo = itemInfo.ActionInfo[i];
				Rectangle minBounds = ObjectPainter.CalcObjectMinBounds(e.Cache, actionInfo.Painter, actionInfo);
				width += minBounds.Width;
				height = Math.Max(height, minBounds.Height);
			}
			return new Size(width + e.ViewInfo.CalcItemActionPadding(e.Cache) * 2, height);
		}
		void DrawItemActions(ListBoxDrawItemEventArgs e, DevExpress.XtraEditors.ViewInfo.BaseListBoxViewInfo.ItemInfo itemInfo) {
			if(itemInfo.ActionInfo == null || itemInfo.ActionInfo.Count == 0)
				return;
			for(int i = 0; i < itemInfo.ActionInfo.Count; i++) {
				DevExpress.XtraEditors.Drawing.ListItemActionInfo actionInfo = itemInfo.ActionInfo[i];
				ObjectPainter.DrawObject(e.Cache, actionInfo.Painter, actionInfo);
			}
		}
	}
}
