/*
 * Exposes a color-cell grid to accessibility clients as a list named "Color Table" with one
 * accessible child per cell. The parent counts the fixed cell colors plus the view info's custom
 * colors, and OnChildrenCountChanged creates a cell object for each index in that same range. Each
 * cell reads its bounds and color from the view info by index. Its default action selects that
 * index and then calls OnEnterColor.
 */
using System.Collections.Generic;
using System.Drawing;
using DevExpress.Accessibility;
using DevExpress.XtraEditors.Popup;
namespace DevExpress.XtraEditors.Accessibility {
#pragma warning disable 1591
	public class ColorCellsControlAccessible : BaseControlAccessible {
		ColorCellsControl ColorCellsControl { get { return Control as ColorCellsControl; } }
		ColorCellsControlViewInfo ViewInfo { get { return ColorCellsControl?.ViewInfo as ColorCellsControlViewInfo; } }
		public ColorCellsControlAccessible(ColorCellsControl control) : base(control) { }
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.List;
		}
		protected override string GetName() {
			return "Color Table";
		}
		public override Rectangle ClientBounds {
			get { return ColorCellsControl?.Bounds ?? Rectangle.Empty; }
		}
		protected override ChildrenInfo GetChildrenInfo() {
			ChildrenInfo result = new ChildrenInfo();
			if(ColorCellsControl == null)
				return result;
			// This count must match the loop in OnChildrenCountChanged. For example, 40 cell
			// colors plus 8 custom colors report 48 children, and indices 0 to 47 are created.
			result["ColorCells"] = ColorCellsControlViewInfo.CellColors.Length +  ViewInfo.CustomColors.Length;
			return result;
		}
		protected override void OnChildrenCountChanged() {
			if(ColorCellsControl == null)
				return;
			for(int i = 0; i < ColorCellsControlViewInfo.CellColors.Length + ViewInfo.CustomColors.Length;i++)
				AddChild(new ColorCellsControlCellAccessible(ColorCellsControl, i));
		}
	}
	public class ColorCellsControlCellAccessible : BaseAccessible {
		ColorCellsControl ColorCellsControl;
		/// <summary>
		/// Index into the combined range built by the parent. It is passed unchanged to GetCellRect
		/// and GetCellColor.
		/// </summary>
		int CellIndex;
		ColorCellsControlViewInfo ViewInfo { get { return ColorCellsControl?.ViewInfo as ColorCellsControlViewInfo; } }
		public ColorCellsControlCellAccessible(ColorCellsControl colorCellsControl, int i) {
			ColorCellsControl = colorCellsControl;
			CellIndex = i;
		}
		public override Rectangle ClientBounds {
			// Returns an empty rectangle once the control reference is cleared or the control has
			// no ColorCellsControlViewInfo.
			get { return ViewInfo?.GetCellRect(CellIndex) ?? Rectangle.Empty; }
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.ListItem;
		}
		protected override string GetName() {
			if(ViewInfo == null) return base.GetName();
			// The name comes from the cell's color through KnownColorsUtil, not from the index.
			return KnownColorsUtil.GetColorName(ViewInfo.GetCellColor(CellIndex));
		}
		protected override string GetDefaultAction() {
			return "Click";
		}
		protected override void DoDefaultAction() {
			if(ColorCellsControl != null) {
				// The selection is set first, so OnEnterColor receives the index that was just
				// selected.
				ColorCellsControl.SelectedCellIndex = CellIndex;
				ColorCellsControl.OnEnterColor(ColorCellsControl.SelectedCellIndex);
			}
		}
		public override void Dispose() {
			base.Dispose();
			// After disposal the bounds are empty, the name falls back to the base name and the
			// default action does nothing.
			ColorCellsControl = null;
		}
	}
#pragma warning restore 1591
}
