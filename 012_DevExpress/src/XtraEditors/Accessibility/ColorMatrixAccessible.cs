/*
 * Presents the inner color matrix control as a list named "Color Matrix" with one accessible child
 * per visible color item. The declared child count is taken from the control's Colors collection.
 * The children themselves are built from the view info's VisibleItems, and each is wrapped in a
 * ColorItemAccessible bound to this control.
 */
using System.Drawing;
using DevExpress.Accessibility;

namespace DevExpress.XtraEditors.Accessibility {
#pragma warning disable 1591
	public class ColorMatrixAccessible : BaseControlAccessible {
		InnerColorMatrixControl ColorMatrixControl;

		public ColorMatrixAccessible(InnerColorMatrixControl innerColorMatrixControl) : base(innerColorMatrixControl) {
			ColorMatrixControl = innerColorMatrixControl;
		}

		public override Rectangle ClientBounds { get { return ColorMatrixControl?.ViewInfo.ClientRect ?? Rectangle.Empty; } }

		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.List;
		}

		protected override string GetName() {
			return "Color Matrix";
		}

		protected override ChildrenInfo GetChildrenInfo() {
			if(ColorMatrixControl == null)
				return base.GetChildrenInfo();
			ChildrenInfo result = new ChildrenInfo();
			result["Colors"] = ColorMatrixControl.Colors.Count;
			return result;
		}

		protected override void OnChildrenCountChanged() {
			if(ColorMatrixControl == null)
				return;
			// Each visible item supplies its own bounds and color to the child it creates.
			foreach(ColorItemInfo color in ColorMatrixControl.ViewInfo.VisibleItems)
				AddChild(new ColorItemAccessible(ColorMatrixControl, color));
		}

		public override void Dispose() {
			base.Dispose();
			// After disposal, bounds are empty and GetChildrenInfo falls back to the base result.
			ColorMatrixControl = null;
		}
	}
#pragma warning restore 1591
}
