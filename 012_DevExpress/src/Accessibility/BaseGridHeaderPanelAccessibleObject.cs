/*
 * Represents a grid's column header area as one accessible row, exposed to UI Automation as a
 * Header control, with one item per grid header. ForceUpdateColumns forces the children to be
 * refreshed through the base class.
 */
using System.Windows.Forms;
using DevExpress.Accessibility;

namespace DevExpress.Accessibility {
	public class BaseGridHeaderPanelAccessibleObject : BaseAccessible {
		IAccessibleGrid grid;
		public BaseGridHeaderPanelAccessibleObject(IAccessibleGrid grid) {
			this.grid = grid;
		}
		protected IAccessibleGrid Grid { get { return grid; } }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.Row;
		}
		protected override DevExpress.UIAutomation.AutomationControlType? GetAutomationControlType() {
			return DevExpress.UIAutomation.AutomationControlType.Header;
		}
		protected override string GetName() {
			return GetString(AccStringId.GridHeaderName);
		}
		protected override ChildrenInfo GetChildrenInfo() {
			return new ChildrenInfo(ChildType.Items, Grid.HeaderCount);
		}
		public void ForceUpdateColumns() {
			ForceUpdateChildren();
		}
		/// <summary>
		/// Empty client bounds add Invisible to whatever state the base reports.
		/// </summary>
		protected override AccessibleStates GetState() {
			AccessibleStates state = base.GetState();
			if(ClientBounds.IsEmpty) state |= AccessibleStates.Invisible;
			return state;
		}
	}
}
