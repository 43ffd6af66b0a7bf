/*
 * Wraps grid header cells, rows and row cells as accessible objects that forward role, bounds,
 * name, state, value and default action to the grid's interfaces. A row accessible adds one child
 * per cell, then its footers, then its summaries. A cell accessible has at most one child, the
 * cell's current editor, and rebuilds it when the editor object changes.
 */
using System.Windows.Forms;
using System.Drawing;
using DevExpress.Accessibility;

namespace DevExpress.Accessibility {
	public class BaseGridHeaderAccessibleObject : BaseAccessible {
		IAccessibleGridHeaderCell header;
		public BaseGridHeaderAccessibleObject(IAccessibleGridHeaderCell header) {
			this.header = header;
		}
		protected override AccessibleRole GetRole() {
			return Header == null ? AccessibleRole.None : Header.GetRole();
		}
		public IAccessibleGridHeaderCell Header { get { return header; } }
		public override Rectangle ClientBounds {
			get { return Header == null ? Rectangle.Empty : Header.Bounds; }
		}
		/// <summary>
		/// A missing header reports Unavailable instead of the header's own state.
		/// </summary>
		protected override AccessibleStates GetState() {
			return Header == null ? AccessibleStates.Unavailable : Header.GetState();
		}
		protected override string GetDefaultAction() {
			return Header.GetDefaultAction();
		}
		protected override void DoDefaultAction() {
			Header.DoDefaultAction();
		}
		protected override string GetName() {
			return Header == null ? null : Header.GetName();
		}
	}
	public class BaseGridRowAccessibleObject : BaseAccessible {
		IAccessibleGridRow row;
		public BaseGridRowAccessibleObject(IAccessibleGridRow row) {
			this.row = row;
		}
		/// <summary>
		/// Cells are counted as items, with footers and summaries as separate kinds. For example, 5
		/// cells and 2 footers report 5 items plus 2 footers.
		/// </summary>
		protected override ChildrenInfo GetChildrenInfo() {
			ChildrenInfo rows = new ChildrenInfo(ChildType.Items, Row.CellCount);
			if(Row.HasFooter)
				rows["Footer"] = Row.FooterCount;
			if(Row.HasSummary)
				rows["Summary"] = Row.SummaryCount;
			return rows;
		}
		/// <summary>
		/// Adds cells, footers and summaries in that order. A cell for which CreateCellInstance
		/// returns null is not added, so fewer children than counted can exist.
		/// </summary>
		protected override void OnChildrenCountChanged() {
			int count = Row.CellCount;
			for(int i = 0; i < count; i++) {
				AddCell(i);
			}
			if(Row.HasFooter)
				for(int i = 0; i < Row.FooterCount; i++)
					this.AddFooter(i);
			if(Row.HasSummary)
				for(int i = 0; i < Row.SummaryCount; i++)
					this.AddSummary(i);
		}
		void AddSummary(int i) {
			this.AddChild(Row.GetSummary(i));
		}
		void AddFooter(int i) {
			this.AddChild(Row.GetFooter(i));
		}
		public override AccessibleObject GetChild(int index) {
			return base.GetChild(index);
		}
		protected virtual void AddCell(int cellIndex) {
			BaseAccessible cell = CreateCellInstance(cellIndex, Row.GetCell(cellIndex));
			if(cell != null)
				this.AddChild(cell);
		}
		/// <summary>
		/// This is the override point for custom cell accessibles. A null cell returns null so that
		/// AddCell skips it.
		/// </summary>
		protected virtual BaseAccessible CreateCellInstance(int cellIndex, IAccessibleGridRowCell cell) {
			if(cell == null) return null;
			return new BaseGridCellAccessibleObject(cell);
		}
		public IAccessibleGridRow Row { get { return row; } }
		public override Rectangle ClientBounds {
			get { return Row == null ? Rectangle.Empty : Row.Bounds; }
		}
		protected override AccessibleRole GetRole() {
			return Row == null ? AccessibleRole.None : Row.Role;
		}
		/// <summary>
		/// A null row or a null name both give an empty string.
		/// </summary>
		protected override string GetName() {
			return Row?.GetName() ?? string.Empty;
		}
		protected override string GetDefaultAction() {
			return Row.GetDefaultAction();
		}
		protected override void DoDefaultAction() {
			Row.DoDefaultAction();
		}
		protected override AccessibleStates GetState() {
			return Row == null ? AccessibleStates.Unavailable : Row.GetState();
		}
		public override string Value {
			get {
				return Row.GetValue();
			}
		}
		public int RowHandle {
			get { return Row.RowHandle; }
		}
	}
	public class BaseGridCellAccessibleObject : BaseAccessible {
		IAccessibleGridRowCell cell;
		public BaseGridCellAccessibleObject(IAccessibleGridRowCell cell) {
			this.cell = cell;
		}
		public IAccessibleGridRowCell Cell { get { return cell; } }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.Cell;
		}
		public override Rectangle ClientBounds {
			get { return Cell == null ? Rectangle.Empty : Cell.Bounds; }
		}
		protected override string GetDefaultAction() {
			return Cell.GetDefaultAction();
		}
		protected override void DoDefaultAction() {
			Cell.DoDefaultAction();
		}
		protected override string GetName() {
			return Cell?.GetName() ?? string.Empty;
		}
		public override string Value {
			get {
				return Cell.GetValue();
			}
		}
		protected override AccessibleStates GetState() {
			return Cell == null ? AccessibleStates.Unavailable : Cell.GetState();
		}
		/// <summary>
		/// Set while RequestChildren runs, so a nested call made during the rebuild returns at once
		/// instead of recursing.
		/// </summary>
		bool inRequestChildren = false;
		protected override void RequestChildren() {
			if(inRequestChildren) return;
			inRequestChildren = true;
			try {
				base.RequestChildren();
				// The first child is compared by hash code with the cell's current editor. When
				// they differ, the collection is reset and rebuilt so the child refers to the new
				// editor. With no children or no editor, nothing is rebuilt.
				BaseAccessible editor = Cell == null ? null : Cell.GetEdit();
				if(this.Children != null && this.Children.Count > 0 && editor != null &&
					this.Children[0].GetHashCode() != editor.GetHashCode()
					) {
					ResetCollection();
					OnChildrenCountChanged();
				}
			} finally {
				// Cleared in finally so an exception during the rebuild does not leave the guard
				// set and block every later request.
				inRequestChildren = false;
			}
		}
		protected override ChildrenInfo GetChildrenInfo() {
			ChildrenInfo rows = new ChildrenInfo();
			if(Cell?.GetEdit() != null) rows[ChildType.Edit] = 1;
			return rows;
		}
		/// <summary>
		/// Adds the editor as the only child, matching the single Edit entry that GetChildrenInfo
		/// reports.
		/// </summary>
		protected override void OnChildrenCountChanged() {
			if(Cell.GetEdit() != null)
				this.AddChild(Cell.GetEdit());
		}
		protected override void Select(AccessibleSelection flags) {
			Cell.Select(flags);
		}
	}
}
