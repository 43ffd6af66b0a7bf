/*
 * Gives a label control its accessible role. The label's own AccessibleRole is used when it is set
 * to anything other than Default; otherwise the role is StaticText, and None when there is no
 * label.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors;

namespace DevExpress.Accessibility {
	public class LabelControlAccessible : BaseControlAccessible {
		LabelControl ownerLabel;
		public LabelControlAccessible(LabelControl owner) : base(owner) { 
			ownerLabel = owner;
		}
		public LabelControl OwnerLabel { get { return ownerLabel; } }
		protected override AccessibleRole GetRole() {
			if(OwnerLabel == null) return AccessibleRole.None;
			AccessibleRole res = OwnerLabel.AccessibleRole;
			return res != AccessibleRole.Default ? res : AccessibleRole.StaticText;
		}
	}
}
