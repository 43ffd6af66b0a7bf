/*
 * Exposes a grid as an accessible table whose children are a header panel, a rows panel and the
 * two scroll bars. It also acts as its own UI Automation scroll provider. GetChildrenInfo reports
 * which children exist from the grid's current header count and scroll bars.
 * OnChildrenCountChanged builds them under the same conditions and stores each in a field.
 * DataPanel and HeaderPanel call RequestChildren before reading those fields, because the fields
 * are only assigned when the children are built.
 */
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.UIAutomation;

namespace DevExpress.Accessibility {
	public abstract class BaseGridAccessibleObject : BaseAccessible, IScrollProvider {
		BaseGridDataPanelAccessibleObject dataPanel;
		BaseGridHeaderPanelAccessibleObject headerPanel;
		ScrollBarAccessible hScrollAccessible, vScrollAccessible;
		protected abstract IAccessibleGrid Grid { get; }
		public BaseGridAccessibleObject() {
		}
		/// <summary>
		/// The header counts as one child whenever the grid has any header; for example,
		/// HeaderCount 4 still gives 1, since all headers sit inside the single header panel.
		/// </summary>
		protected override ChildrenInfo GetChildrenInfo() {
			ChildrenInfo info = new ChildrenInfo();
			if(Grid != null) {
				info["Header"] = Grid.HeaderCount > 0 ? 1 : 0;
				if(HasDataPanel) info["Rows"] = 1;
				info[ChildType.HScroll] = Grid.HScroll != null ? 1 : 0;
				info[ChildType.VScroll] = Grid.VScroll != null ? 1 : 0;
			}
			return info;
		}
		protected virtual bool HasDataPanel { get { return true; } }
		protected BaseGridDataPanelAccessibleObject DataPanel {
			get {  RequestChildren(); return dataPanel; }
		}
		protected BaseGridHeaderPanelAccessibleObject HeaderPanel {
			get { RequestChildren(); return headerPanel; }
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.Table;
		}
		protected abstract BaseGridHeaderPanelAccessibleObject CreateHeader();
		protected abstract BaseGridDataPanelAccessibleObject CreateRows();
		/// <summary>
		/// Adds children under the same conditions GetChildrenInfo counts them. A header panel is
		/// created only when HeaderCount &gt; 0, and a scroll bar accessible only when the grid
		/// currently has that scroll bar.
		/// </summary>
		protected override void OnChildrenCountChanged() {
			if(Grid == null) return;
			if(Grid.HeaderCount > 0)
				AddChild(headerPanel = CreateHeader());
			if(HasDataPanel) AddChild(dataPanel = CreateRows());
			if(Grid.HScroll != null)
				AddChild(hScrollAccessible = Grid.HScroll.GetAccessible() as ScrollBarAccessible);
			if(Grid.VScroll != null)
				AddChild(vScrollAccessible = Grid.VScroll.GetAccessible() as ScrollBarAccessible);
		}
		public virtual AccessibleObject GetAccessibleObjectById(int objectId, int childId) {
			return null;
		}
		ScrollBarAccessible HScrollAccessible {
			get { return hScrollAccessible; }
		}
		ScrollBarAccessible VScrollAccessible {
			get { return vScrollAccessible; }
		}
		protected override object GetPatternProvider(AutomationPattern pattern) {
			if(pattern == AutomationPattern.Scroll)
				return this;
			return base.GetPatternProvider(pattern);
		}
		/// <summary>
		/// Each axis is skipped on NoAmount, and also when the grid has no scroll bar in that
		/// direction at the moment of the call.
		/// </summary>
		void IScrollProvider.Scroll(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
			if(horizontalAmount != ScrollAmount.NoAmount) {
				if(Grid?.HScroll != null) HScrollAccessible?.DoScroll(horizontalAmount);
			}
			if(verticalAmount != ScrollAmount.NoAmount) {
				if(Grid?.VScroll != null) VScrollAccessible?.DoScroll(verticalAmount);
			}
		}
		/// <summary>
		/// A negative percent leaves that axis unchanged; UI Automation passes -1 to mean "no
		/// change".
		/// </summary>
		void IScrollProvider.SetScrollPercent(double horizontalPercent, double verticalPercent) {
			if(horizontalPercent >= 0) HScrollAccessible?.SetScrollPercents(horizontalPercent);
			if(verticalPercent >= 0) VScrollAccessible?.SetScrollPercents(verticalPercent);
		}
		double IScrollProvider.HorizontalScrollPercent { get { return HScrollAccessible == null ? 0.0 : HScrollAccessible.ScrollPercent; } }
		double IScrollProvider.VerticalScrollPercent { get { return VScrollAccessible == null ? 0.0 : VScrollAccessible.ScrollPercent; } }
		/// <summary>
		/// View size is the owner control's pixel width and height, not a percentage of the
		/// content.
		/// </summary>
		double IScrollProvider.HorizontalViewSize { get { return GetOwnerControl().Width; } }
		double IScrollProvider.VerticalViewSize { get { return GetOwnerControl().Height; } }
		bool IScrollProvider.HorizontallyScrollable { get { return Grid?.HScroll != null; } }
		bool IScrollProvider.VerticallyScrollable { get { return Grid?.VScroll != null; } }
	}
}
