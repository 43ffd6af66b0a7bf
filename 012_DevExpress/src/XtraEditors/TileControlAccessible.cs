/*
 * Presents a tile control to accessibility clients as one flat list made of the visible tiles in
 * visible groups, numbered by a single global index that runs across all groups in order. Every
 * index-based query (count, bounds, text, owner and the selected item) walks the groups again
 * through IterateItems. Each call therefore reflects the current tiles and costs time linear in
 * the tile count. Child accessibles are created per index and look up their tile through the
 * parent. They report the ListItem role, plus Checked and Invisible states taken from the tile.
 */
using DevExpress.Accessibility;
using DevExpress.Utils;
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Utils.Accessibility;
using System.Drawing;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Text;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraEditors {
	public class TileControlAccessible : ListControlAccessible {
		ITileControl tileControl;
		/// <summary>
		/// A null tileControl passes a null control to the base, and IterateItems then visits
		/// nothing.
		/// </summary>
		public TileControlAccessible(ITileControl tileControl) : base(tileControl?.Control) {
			this.tileControl = tileControl;
		}
		protected virtual ITileControl TileControl { get { return tileControl; } }
		protected override void AddItem(int index) {
			base.AddChild(CreateChildItem(index));
		}
		protected virtual TileControlItemAccessible CreateChildItem(int index) {
			return new TileControlItemAccessible(this, index);
		}
		protected override object SelectedItem {
			get {
				return GetItemByGlobalIndex(SelectedIndex);
			}
		}
		/// <summary>
		/// Returns the VisibleIndex from the view info of the first keyboard-selected tile, or -1
		/// when no tile is keyboard-selected.
		/// </summary>
		protected internal override int SelectedIndex {
			get {
				return GetFocusedItemIndex();
			}
			set {
			}
		}
		protected override int ItemCount {
			get {
				return GetItemCount();
			}
		}
		protected internal override Rectangle GetItemRectangle(int index) {
			TileItem item = GetItemByGlobalIndex(index);
			// Empty when the index matches no tile or the tile has no view info yet.
			return item?.ItemInfo != null ? item.ItemInfo.Bounds : Rectangle.Empty;
		}
		/// <summary>
		/// Uses AccessibleName first; otherwise joins the non-empty element texts with ", ", so
		/// elements "Mail" and "3 new" give "Mail, 3 new". Returns empty when the index matches no
		/// tile or no element has text.
		/// </summary>
		protected internal override string GetItemText(int index) {
			var itemText = string.Empty;
			var tileItem = GetItemByGlobalIndex(index);
			if(tileItem == null)
				return itemText;
			if(!string.IsNullOrEmpty(tileItem.AccessibleName))
				return tileItem.AccessibleName;
			var allTexts = new List<string>();
			foreach(var element in tileItem.Elements) {
				if(!string.IsNullOrEmpty(element.Text))
					allTexts.Add(element.Text);
			}
			if(allTexts.Count > 0)
				itemText = string.Join(", ", allTexts);
			return itemText;
		}
		int GetItemCount() {
			var index = 0;
			// The callback always returns false, so every eligible tile is counted.
			IterateItems((item) => {
				index++;
				return false;
			});
			return index;
		}
		/// <summary>
		/// Only visited tiles advance the counter, so hidden groups and filtered tiles take no
		/// index. For example, with visible group A holding a0 and a hidden a1, then group B
		/// holding b0, index 1 gives b0. An out-of-range or negative index gives null.
		/// </summary>
		protected TileItem GetItemByGlobalIndex(int index) {
			var itemIndex = 0;
			TileItem result = null;
			IterateItems((item) => {
				if(itemIndex == index) {
					result = item;
					return true;
				}
				itemIndex++;
				return false;
			});
			return result;
		}
		int GetFocusedItemIndex() {
			int result = -1;
			IterateItems((item) => {
				if(item.ItemInfo != null && item.ItemInfo.IsKeyboardSelected) {
					result = item.ItemInfo.VisibleIndex;
					return true;
				}
				return false;
			});
			return result;
		}
		/// <summary>
		/// The callback returns true to stop the walk early.
		/// </summary>
		void IterateItems(Func<TileItem, bool> action) {
			if(TileControl == null) return;
			foreach(var group in TileControl.Groups) {
				if(!group.Visible) continue;
				foreach(var item in group.Items) {
					if(!IsVisibleForNarrator(item)) continue;
					if(action(item)) return;
				}
			}
		}
		/// <summary>
		/// Overriding this changes the count and the index mapping together, because every query
		/// goes through IterateItems.
		/// </summary>
		protected virtual bool IsVisibleForNarrator(TileItem item) {
			return item.Visible;
		}
		protected internal override object GetItemOwner(int index) {
			return GetItemByGlobalIndex(index);
		}
		protected class TileControlItemAccessible : ListControlItemAccessible {
			TileItem item;
			public TileControlItemAccessible(TileControlAccessible listAccessible, int index)
				: base(listAccessible, index) {
				// Reading Item here looks up and caches the tile while the accessible is being
				// constructed.
				CustomInfo = new AccessibleCustomInfo(Item);
			}
			TileItem Item {
				get {
					// The tile is cached once it is found; a null lookup is retried on the next
					// access.
					if(item == null)
						item = ListAccessible?.GetItemByGlobalIndex(Index);
					return item;
				}
			}
			TileControl TileControl {
				get {
					return ListAccessible?.TileControl?.Control as TileControl;
				}
			}
			protected TileControlAccessible ListAccessible { get { return (TileControlAccessible)base.ListAccessible; } }
			protected override AccessibleRole GetRole() {
				return AccessibleRole.ListItem;
			}
			protected override AccessibleStates GetState() {
				var baseStates = base.GetState();
				if(Item != null) {
					// Checked is reported only when the control is a TileControl whose
					// ItemCheckMode is not Never.
					if(TileControl != null && TileControl.ItemCheckMode != TileItemCheckMode.Never && Item.Checked)
						baseStates |= AccessibleStates.Checked;
					if(!Item.Visible)
						baseStates |= AccessibleStates.Invisible;
				}
				return baseStates;
			}
		}
	}
}
