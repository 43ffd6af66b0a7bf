/*
 * Label info for filter elements: it uses FilterElementsViewInfo, sets content width to the node's
 * full label width plus 6, and drops empty label pieces, except that an empty property element
 * gets the model's localized empty-field text instead.
 */
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraEditors.Filtering {
	public class FilterControlElementsInfo : FilterControlLabelInfo {
		public FilterControlElementsInfo(Node node) : base(node) {
		}
		protected override FilterLabelInfoViewInfo CreateViewInfo() {
			return new FilterElementsViewInfo(this);
		}
		protected override void CalcContentWidth(ControlGraphicsInfoArgs info) {
			ContentWidth = LabelInfoHelper.GetFullWidth(Node, info, this.Model[this.Node], true)
				+ 6;
		}
		protected override void AddLabelInfoText(string text, NodeEditableElement element, ElementType type) {
			text = LabelInfoHelper.Reduce(text, element, type);
			if(string.IsNullOrEmpty(text) && LabelInfoHelper.IsPropertyElement(type)) text = Model.GetLocalizedStringForFilterEmptyField();
			if(!string.IsNullOrEmpty(text))
				base.AddLabelInfoText(text, element, type);
		}
	}
}
