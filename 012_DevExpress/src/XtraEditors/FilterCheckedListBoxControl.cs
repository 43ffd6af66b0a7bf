/*
 * A checked list box for filter lists: it reports checked indices from an internal collection and
 * stores check states directly on items.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	[ToolboxItem(false)]
	public class FilterCheckedListBoxControl : CheckedListBoxControl {
		protected override BaseCheckedListBoxControl.CheckedIndexCollection CheckedIndicesCore { get { return CheckedIndicesInternal; } }
		protected override void SetItemCheckStateCore(int index, CheckState value) {
			// Overriding this means the base routine is not called; the state is written straight
			// to the item.
			Items[index].CheckStateInternal = value;
		}
	}
}
