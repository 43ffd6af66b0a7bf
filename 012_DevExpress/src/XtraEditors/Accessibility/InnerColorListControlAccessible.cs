/*
 * Adapts the generic list-control accessibility to the inner color list control. Its items are the
 * control's Colors: each is named by its Color.Name and bounded by the view info item for that
 * ColorItem. When the vertical scroll bar is visible, it is counted in GetChildrenInfo and
 * appended after the base children. The index reported as selected is the control's HotItemIndex,
 * and assignments to it are ignored.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.Accessibility;
using DevExpress.XtraEditors;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraEditors.Accessibility {
#pragma warning disable 1591
	public class InnerColorListControlAccessible : ListControlAccessible {
		public InnerColorListControlAccessible(InnerColorListControl control) : base(control) { }
		protected override ChildrenInfo GetChildrenInfo() {
			ChildrenInfo info = base.GetChildrenInfo();
			if(Control != null && Control.ViewInfo != null) {
				// The value is 1 or 0 so that it matches the conditional AddChild of the scroll
				// bar in OnChildrenCountChanged.
				info[ChildType.VScroll] = Control.ScrollController.VScrollVisible ? 1 : 0;
			}
			return info;
		}
		protected override void OnChildrenCountChanged() {
			base.OnChildrenCountChanged();
			// The scroll bar's accessible object is added after the items that the base adds.
			if(Control.ScrollController.VScrollVisible)
				AddChild(Control.ScrollController.VScroll.GetAccessible());
		}
		protected override void AddItem(int index) {
			AddChild(CreateItemAccessible(index));
		}
		protected virtual InnerColorListControlItemAccessible CreateItemAccessible(int index) {
			return new InnerColorListControlItemAccessible(this, index);
		}
		protected internal override int SelectedIndex {
			get { return Control.HotItemIndex; }
			// Assignments are ignored, so selecting through this property has no effect on the
			// control.
			set { }
		}
		protected internal override Rectangle GetItemRectangle(int index) {
			ColorItem colorItem = GetColorItem(index);
			if (colorItem == null)
				return Rectangle.Empty;
			// Return yields the item's bounds, or Empty when the view info has no item for this
			// color.
			return Control.ViewInfo.GetItem(colorItem).Return(x => x.Bounds, () => Rectangle.Empty);
		}
		protected override int ItemCount {
			get { return Control.Colors.Count; }
		}
		protected override object SelectedItem {
			get { return Control.SelectedColorItem; }
		}
		protected internal override string GetItemText(int index) {
			return GetColorItemText(index);
		}
		protected InnerColorListControl Control {
			get { return (InnerColorListControl)base.Control; }
		}
		protected internal override object GetItemOwner(int index) {
			// Returns the ColorItem when the index is below Count, and null when it is past the
			// end.
			if (index < Control.Colors.Count)
				return Control.Colors[index];
			return null;
		}
		private ColorItem GetColorItem(int index) {
			// An out-of-range index gives null. GetItemRectangle turns that into Rectangle.Empty,
			// and GetColorItemText turns it into an empty string.
			if (index < 0 || index >= Control.Colors.Count)
				return null;
			return Control.Colors[index];
		}
		private string GetColorItemText(int index) {
			return GetColorItem(index).Return(x => x.Color.Name, () => String.Empty);
		}
	}
	public class InnerColorListControlItemAccessible : ListControlItemAccessible {
		public InnerColorListControlItemAccessible(InnerColorListControlAccessible owner, int index) : base(owner, index) { }
		/// <summary>
		/// Items report the ListItem role.
		/// </summary>
		protected override AccessibleRole GetRole() {
			return AccessibleRole.ListItem;
		}
	}
#pragma warning restore 1591
}
