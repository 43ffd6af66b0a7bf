/*
 * Supplies row accessibles for a data panel on demand by handing creation to the owner's
 * CreateChild. It identifies rows by the grid row's Index rather than by list position.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Accessibility;

namespace DevExpress.Accessibility {
	public class BaseGridRowVirtualCollection : BaseAccessibleVirtualCollection {
		public BaseGridRowVirtualCollection(BaseGridDataPanelAccessibleObject owner)
			: base(owner) {
		}
		public new BaseGridDataPanelAccessibleObject Owner { get { return base.Owner as BaseGridDataPanelAccessibleObject; } }
		protected override BaseAccessible CreateChild(int index) {
			return Owner.CreateChild(index);
		}
		/// <summary>
		/// For a row accessible, the grid row index is returned without searching the list; any
		/// other object falls back to its position in List.
		/// </summary>
		public override int IndexOf(BaseAccessible accessible) {
			BaseGridRowAccessibleObject row = accessible as BaseGridRowAccessibleObject;
			return row != null ? row.Row.Index : List.IndexOf(accessible);
		}
		/// <summary>
		/// Two children match only if the base comparison passes and then either both are rows with
		/// equal Row.Index or neither is a row. A row compared with a non-row never matches.
		/// </summary>
		protected override bool CompareChild(BaseAccessible acc1, BaseAccessible acc2) {
			if(!base.CompareChild(acc1, acc2)) return false;
			BaseGridRowAccessibleObject row1 = acc1 as BaseGridRowAccessibleObject;
			BaseGridRowAccessibleObject row2 = acc2 as BaseGridRowAccessibleObject;
			if(row1 != null && row2 != null) return row1.Row.Index == row2.Row.Index;
			if(row1 == null && row2 == null) return true;
			return false;
		}
		protected override bool AdvancedHash { get { return true; } }
	}
}
