/*
 * Label view info that builds its element view infos through LabelInfoHelper and uses the filter's
 * single line height as the row height. In left-to-right layout, hit testing runs from the last
 * item to the first. After the base layout, each operand button is given its neighbouring
 * element's bounds and laid out against them.
 */
using DevExpress.Utils.Frames;

namespace DevExpress.XtraEditors.Filtering {
	public class FilterElementsViewInfo : FilterLabelInfoViewInfo {
		public FilterElementsViewInfo(ILabelInfo label)
			: base(label) {
		}
		/// <summary>
		/// Invalidates the label so the pressed visuals repaint.
		/// </summary>
		protected override void OnIsPressedChanged() {
			base.OnIsPressedChanged();
			Label.Invalidate();
		}
		protected override LabelInfoTextViewInfoBase CreateViewInfo(LabelInfoText infoText, int width) {
			return LabelInfoHelper.CreateViewInfo(this, infoText, width, Label.ClientLocation);
		}
		protected override void CalcRowHeight(Utils.Drawing.GraphicsCache cache) {
			lineHeight = OwnerControl.FilterViewInfo.SingleLineHeight;
		}
		/// <summary>
		/// Searching from the end lets later items, such as buttons placed inside their operand,
		/// win where bounds overlap.
		/// </summary>
		protected override LabelInfoTextViewInfoBase GetItemByLocation(System.Drawing.Point pt) {
			if (OwnerControl.FilterViewInfo.RightToLeft) return base.GetItemByLocation(pt);
			for (int i = Count - 1; i >= 0; i--) {
				var item = this[i];
				if (item.IsContains(pt))
					return item;
			}
			return null;
		}
		protected override void Calculate(Utils.Drawing.GraphicsCache cache, int clientWidth) {
			base.Calculate(cache, clientWidth);
			UpdateButtonInfo(cache);
		}
		/// <summary>
		/// The parent is the previous item in left-to-right layout and the next in right-to-left,
		/// so a button must never come first or last respectively. The zero x and y are ignored
		/// because the button computes its own position.
		/// </summary>
		private void UpdateButtonInfo(Utils.Drawing.GraphicsCache cache) {
			for (int i = 0; i < Count; i++) {
				FilterOperandButtonElementViewInfo btn = this[i] as FilterOperandButtonElementViewInfo;
				if (btn != null) {
					if (!OwnerControl.FilterViewInfo.RightToLeft)
						btn.ParentElementBounds = ((FilterLabelInfoTextViewInfo)this[i - 1]).ItemBounds;
					else
						btn.ParentElementBounds = ((FilterLabelInfoTextViewInfo)this[i + 1]).ItemBounds;
					int x = 0;
					int y = 0;
					btn.Calculate(cache, Font, RowHeight, ref x, ref y);
				}
			}
		}
	}
}
