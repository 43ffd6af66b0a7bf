/*
 * Models a filter panel as an accessible pane with five fixed children: close, active, MRU and
 * customize buttons plus the filter text. Each child keeps the panel accessible and reads its
 * PanelInfo on every call, so bounds, visibility, names and the checked state follow the current
 * layout without rebuilding children. A null PanelInfo makes the panel and all children invisible
 * with empty bounds. Each button is also hidden when its own show or allow flag is off.
 */
using System.Windows.Forms;
using DevExpress.Accessibility;
using System.Drawing;

namespace DevExpress.Accessibility {
	public abstract class FilterPanelElementBaseAccessible : BaseAccessible {
		FilterPanelAccessible panelAccessible;
		public FilterPanelElementBaseAccessible(FilterPanelAccessible panelAccessible) {
			this.panelAccessible = panelAccessible;
		}
		protected FilterPanelAccessible PanelAccessible { get { return panelAccessible; } }
		protected DevExpress.Utils.Drawing.FilterPanelInfoArgsBase PanelInfo { 
			get { return PanelAccessible?.PanelInfo; }
		}
		/// <summary>
		/// Children report the panel's owner control as their own, or null when they have no panel
		/// accessible.
		/// </summary>
		public override Control GetOwnerControl() { return PanelAccessible?.OwnerControl; }
	}
	public abstract class FilterPanelAccessible : BaseAccessible {
		Control ownerControl;
		public FilterPanelAccessible(Control owner) {
			this.ownerControl = owner;
		}
		public override Control GetOwnerControl() {
			return ownerControl;
		}
		protected internal Control OwnerControl { get { return ownerControl; } }
		protected override string GetName() { return "Filter Panel"; }
		/// <summary>
		/// The count of five must match the five AddChild calls in OnChildrenCountChanged.
		/// </summary>
		protected override ChildrenInfo GetChildrenInfo() {
			return new ChildrenInfo(ChildType.Items, 5);
		}
		protected override AccessibleRole GetRole() { return AccessibleRole.Pane; }
		protected internal abstract DevExpress.Utils.Drawing.FilterPanelInfoArgsBase PanelInfo { get;	}
		/// <summary>
		/// The order here fixes the child indexes: 0 close, 1 active, 2 MRU, 3 customize, 4 text.
		/// </summary>
		protected override void OnChildrenCountChanged() {
			base.OnChildrenCountChanged();
			AddChild(new FilterPanelCloseButtonAccessible(this));
			AddChild(new FilterPanelActiveButtonAccessible(this));
			AddChild(new FilterPanelMRUButtonAccessible(this));
			AddChild(new FilterPanelCustomizeButtonAccessible(this));
			AddChild(new FilterPanelTextAccessible(this));
		}
		/// <summary>
		/// IsVisible is checked first because PanelInfo may be null.
		/// </summary>
		public override Rectangle ClientBounds {
			get { return IsVisible ? PanelInfo.Bounds : Rectangle.Empty; }
		}
		public override bool IsVisible {
			get { return PanelInfo != null; }
		}
	}
	public class FilterPanelCloseButtonAccessible : FilterPanelElementBaseAccessible {
		public FilterPanelCloseButtonAccessible(FilterPanelAccessible panelAccessible) : base(panelAccessible) { }
		public override Rectangle ClientBounds {
			get { return IsVisible ? PanelInfo.CloseButtonBounds : Rectangle.Empty; }
		}
		public override bool IsVisible {
			// A button is visible only when panel info exists and ShowCloseButton is set;
			// otherwise its bounds are empty.
			get { return PanelInfo != null && PanelInfo.ShowCloseButton; }
		}
		protected override string GetName() { return "Close"; }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.PushButton;
		}
	}
	public class FilterPanelActiveButtonAccessible : FilterPanelElementBaseAccessible {
		public FilterPanelActiveButtonAccessible(FilterPanelAccessible panelAccessible) : base(panelAccessible) { }
		public override Rectangle ClientBounds {
			get { return IsVisible ? PanelInfo.ActiveButtonBounds : Rectangle.Empty; }
		}
		public override bool IsVisible {
			get { return PanelInfo != null && PanelInfo.ShowActiveButton; }
		}
		protected override string GetName() { return "Active"; }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.CheckButton;
		}
		/// <summary>
		/// Checked is set or cleared from FilterActive on every call. When PanelInfo is null, the
		/// base state is returned unchanged.
		/// </summary>
		protected override AccessibleStates GetState() {
			AccessibleStates res = base.GetState();
			if(PanelInfo != null) {
				if(PanelInfo.FilterActive) res |= AccessibleStates.Checked;
				else res &= ~(AccessibleStates.Checked);
			}
			return res;
		}
	}
	public class FilterPanelCustomizeButtonAccessible : FilterPanelElementBaseAccessible {
		public FilterPanelCustomizeButtonAccessible(FilterPanelAccessible panelAccessible) : base(panelAccessible) { }
		public override Rectangle ClientBounds {
			get { return IsVisible ? PanelInfo.CustomizeButtonBounds : Rectangle.Empty; }
		}
		public override bool IsVisible {
			get { return PanelInfo != null && PanelInfo.ShowCustomizeButton; }
		}
		/// <summary>
		/// The name comes from the panel's CustomizeText and is null when there is no PanelInfo.
		/// </summary>
		protected override string GetName() { return PanelInfo?.CustomizeText; }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.PushButton;
		}
	}
	public class FilterPanelMRUButtonAccessible : FilterPanelElementBaseAccessible {
		public FilterPanelMRUButtonAccessible(FilterPanelAccessible panelAccessible) : base(panelAccessible) { }
		public override Rectangle ClientBounds {
			get { return IsVisible ? PanelInfo.MRUButtonBounds : Rectangle.Empty; }
		}
		public override bool IsVisible {
			get { return PanelInfo != null && PanelInfo.AllowMRU; }
		}
		protected override string GetName() { return "MRU"; }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.PushButton;
		}
	}
	public class FilterPanelTextAccessible : FilterPanelElementBaseAccessible {
		public FilterPanelTextAccessible(FilterPanelAccessible panelAccessible) : base(panelAccessible) { }
		public override Rectangle ClientBounds {
			get { 
				if(!IsVisible) return Rectangle.Empty;
				// A visual filter display reports VisualBounds; otherwise the plain text bounds
				// are used.
				return PanelInfo.IsVisual ? PanelInfo.VisualBounds : PanelInfo.TextBounds; 
			}
		}
		public override bool IsVisible {
			get { return PanelInfo != null; }
		}
		protected override string GetName() {
			// The name is the panel's current filter display text, or null without PanelInfo.
			return PanelInfo?.DisplayText;
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.StaticText;
		}
	}
}
