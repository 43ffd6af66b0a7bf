/*
 * Exposes a grid's data rows as one grouping element whose row children come from a virtual
 * collection. GetChildrenInfo sizes that collection from the grid's RowCount. The collection calls
 * the abstract CreateChild when a row accessible is needed, so subclasses decide what each row
 * object is.
 */
using System;
using System.Windows.Forms;
using DevExpress.Accessibility;
using System.Drawing;

namespace DevExpress.Accessibility {
	public abstract class BaseGridDataPanelAccessibleObject : BaseAccessible {
		IAccessibleGrid grid;
		public BaseGridDataPanelAccessibleObject(IAccessibleGrid grid) {
			this.grid = grid;
			// The collection is created in the constructor so Children can be indexed before the
			// first lookup.
			this.CreateCollection();
		}
		/// <summary>
		/// SelectedRow is used directly as a child index; a negative value means no row is
		/// selected.
		/// </summary>
		protected override BaseAccessible GetSelected() {
			int selected = Grid.SelectedRow;
			return selected < 0 ? null : this.Children[selected];
		}
		protected IAccessibleGrid Grid { get { return grid; } }
		protected override ChildrenInfo GetChildrenInfo() {
			return new ChildrenInfo(ChildType.Items, Grid.RowCount);
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.Grouping;
		}
		protected override string GetName() {
			return GetString(AccStringId.GridRowsName);
		}
		protected override BaseAccessibleCollection CreateCollectionInstance() {
			return new BaseGridRowVirtualCollection(this);
		}
		/// <summary>
		/// Coordinates are converted to client space for the grid's FindRow, but the original
		/// screen point is passed on when recursing into the row. When no row is hit, the panel
		/// answers only if the point lies inside its visible screen bounds.
		/// </summary>
		public override BaseAccessible GetBaseAccessible(int x, int y, bool recursive) {
			Point pt = PointToClient(new Point(x, y));
			int rowIndex = Grid.FindRow(pt.X, pt.Y);
			if(rowIndex > -1) {
				BaseAccessible row = this.Children[rowIndex];
				if(row != null) {
					if(!recursive) return row;
					return row.GetBaseAccessible(x, y, recursive);
				}
			}			
			if(IsVisible && ScreenBounds.Contains(x, y)) return this;
			return null;
		}
		public abstract BaseAccessible CreateChild(int index);
		public override int FirstVisibleChildIndex { get { return Grid.FirstVisibleRowIndex; } }
		public override int LastVisibleChildIndex { get { return Grid.LastVisibleRowIndex; } }
	}
}
