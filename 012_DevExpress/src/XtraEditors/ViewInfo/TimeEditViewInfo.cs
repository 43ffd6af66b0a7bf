/*
 * View info for a time editor, built on the spin-edit view info. It changes only the button setup
 * in the touch UI style and limits thread-safe value retrieval to this exact type.
 */
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Controls;
namespace DevExpress.XtraEditors.ViewInfo {
	public class TimeEditViewInfo : BaseSpinEditViewInfo {
		public TimeEditViewInfo(RepositoryItem item) : base(item) { }
		protected override EditorButtonObjectInfoArgs CreateButtonInfo(EditorButton button, int index) {
			// In the TouchUI style, the first button gets plain info args built from the paint
			// appearance instead of the base setup; all other buttons, and all other styles, use
			// the base.
			if(((RepositoryItemTimeEdit)Item).TimeEditStyle == TimeEditStyle.TouchUI) {
				if(index == 0)
					return new EditorButtonObjectInfoArgs(button, PaintAppearance);
			} 
			return base.CreateButtonInfo(button, index);
		}
		/// <summary>
		/// True only when the instance is exactly TimeEditViewInfo, so any subclass reports false.
		/// </summary>
		protected override bool IsTryGetThreadSafeFuncValid => typeof(TimeEditViewInfo) == GetType();
	}
}
