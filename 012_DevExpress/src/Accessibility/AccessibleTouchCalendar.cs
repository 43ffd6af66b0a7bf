/*
 * Presents a touch calendar control to accessibility clients as a list of cell objects built from
 * the control's items providers. The child count it reports through GetChildrenInfo is providers
 * times panel cells. Each time the base signals a count change, the children are rebuilt with
 * three cells per provider. GetAccessibleByItem maps a picked item back to its cell.
 */
using System;
using System.Collections.Generic;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
using DevExpress.XtraEditors.Popups;
using DevExpress.XtraEditors;

namespace DevExpress.Accessibility {
	public class AccessibleTouchCalendar : BaseControlAccessible {
		public AccessibleTouchCalendar(Control owner) : base(owner) {
			this.CreateCollection();
			ResetContent();
		}
		public ITouchCalendarControl Owner {
			get { return Control as ITouchCalendarControl; }
		}
		protected override string GetName() {
			return "Touch Calendar";
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.List;
		}
		public override string Value {
			get {
				return GetName();
			}
		}
		protected override ChildrenInfo GetChildrenInfo() {
			var result = base.GetChildrenInfo();
			result[ChildType.DayCells] = AccessibleElementCount;
			return result;
		}
		protected virtual int AccessibleElementCount {
			get {
				// Reports 0 while the handler or view info is missing, so the count can be read
				// before the control is laid out.
				if(Owner?.Handler == null || Owner.CalendarViewInfo == null) return 0;
				return Owner.Handler.Providers.Count * Owner.CalendarViewInfo.PanelCellsCount;
			}
		}
		protected override void OnChildrenCountChanged() {
			base.OnChildrenCountChanged();
			CreateChildrenCore();
		}
		protected virtual void CreateChildrenCore() {
			if(Owner != null) {
				// Each provider yields three cells, at offsets -1, 0 and 1, in that order.
				foreach(IItemsProvider provider in Owner.Handler.Providers) {
					AddChild(CreateCellAccessible(provider, -1));
					AddChild(CreateCellAccessible(provider, 0));
					AddChild(CreateCellAccessible(provider, 1));
				}
			}
		}
		AccessibleTouchCalendarCell CreateCellAccessible(IItemsProvider provider, int offset) {
			return new AccessibleTouchCalendarCell(this, provider, offset);
		}
		public virtual void ResetContent() {
			this.ForceUpdateChildren();
		}
		internal BaseAccessible GetAccessibleByItem(PickItemInfo itemInfo) {
			if(itemInfo == null) return null;
			// A cell matches when its provider has the same type as the item's provider (not the
			// same instance) and AreEqual accepts the item.
			Type providerType = itemInfo.Panel.ItemsProvider.GetType();
			foreach(BaseAccessible child in Children) {
				AccessibleTouchCalendarCell childCell = child as AccessibleTouchCalendarCell;
				if(childCell != null && childCell.Provider.GetType() == providerType && childCell.AreEqual(itemInfo)) return childCell;
			}
			return null;
		}
	}
}
