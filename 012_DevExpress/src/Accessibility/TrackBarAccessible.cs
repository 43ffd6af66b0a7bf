/*
 * Exposes a track bar's thumb to UI Automation as a scroll provider. Percent reads and writes map
 * Value linearly between Minimum and Maximum, and only along the axis that matches the editor's
 * current orientation; the other axis reports 0 and is not scrollable. Scroll moves Value by
 * SmallChange or LargeChange. GetPatternProvider returns this object only for the scroll pattern
 * and leaves every other pattern to the base class.
 */
using System.Drawing;
using System.Windows.Forms;

using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Registrator;
using DevExpress.UIAutomation;

namespace DevExpress.Accessibility {
	public class TrackBarIndicatorAccessible : TrackBarItemAccessible, IScrollProvider {
		/// <summary>
		/// Matched against the cast pattern value in GetPatternProvider to hand out this object as
		/// the scroll provider.
		/// </summary>
		const int ScrollPatternId = 10004;
		public TrackBarIndicatorAccessible(TrackBarAccessible trAcc) : base(trAcc) { }
		protected override string GetName() { return "Position"; }
		protected override AccessibleRole GetRole() { return AccessibleRole.Indicator; }
		public override Rectangle ClientBounds {
			get {
				// With no owning track bar there is no thumb to locate.
				if(this.trackBarAcc == null) return Rectangle.Empty;
				return trackBarAcc.Edit.ViewInfo.ThumbBounds;
			}
		}
		#region IScrollProvider
		/// <summary>
		/// Example: Minimum 0, Maximum 200, Value 50 on a horizontal bar gives (50 - 0) * 100.0 /
		/// 200 = 25.0; a vertical bar reports 0 here.
		/// </summary>
		public virtual double HorizontalScrollPercent {
			get {
				int maximum = trackBarAcc.Edit.Properties.Maximum;
				int minimum = trackBarAcc.Edit.Properties.Minimum;
				if(this.trackBarAcc.Edit.Properties.Orientation == System.Windows.Forms.Orientation.Horizontal)
					return (trackBarAcc.Edit.Value - minimum) * 100.0 / (maximum - minimum);
				return 0;
			}
		}
		public virtual double VerticalScrollPercent {
			get {
				int maximum = trackBarAcc.Edit.Properties.Maximum;
				int minimum = trackBarAcc.Edit.Properties.Minimum;
				if(this.trackBarAcc.Edit.Properties.Orientation == System.Windows.Forms.Orientation.Vertical)
					return (trackBarAcc.Edit.Value - minimum) * 100.0 / (maximum - minimum);
				return 0;
			}
		}
		/// <summary>
		/// A track bar has no visible page, so both view sizes are reported as 0.
		/// </summary>
		public double HorizontalViewSize { get { return 0; } }
		public double VerticalViewSize { get { return 0; } }
		public bool HorizontallyScrollable { get { return this.trackBarAcc.Edit.Properties.Orientation == System.Windows.Forms.Orientation.Horizontal; } }
		public bool VerticallyScrollable { get { return this.trackBarAcc.Edit.Properties.Orientation == System.Windows.Forms.Orientation.Vertical; } }
		#endregion IScrollProvider
		/// <summary>
		/// The state is the same whatever the track bar's value or orientation.
		/// </summary>
		protected override AccessibleStates GetState() {
			return AccessibleStates.Default;
		}
		protected override object GetPatternProvider(AutomationPattern pattern) {
			if((int)pattern == ScrollPatternId) return this;
			return base.GetPatternProvider(pattern);
		}
		/// <summary>
		/// Amounts such as NoAmount match no case in GetScrollAmount, so the step is 0 and Value is
		/// left unchanged.
		/// </summary>
		public virtual void Scroll(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
			int amount = this.GetScrollAmount(horizontalAmount, verticalAmount);
			this.trackBarAcc.Edit.Value += amount;
		}
		/// <summary>
		/// Only the argument for the current orientation is read; the other one is ignored.
		/// </summary>
		protected virtual int GetScrollAmount(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
			int amount = 0;
			if(this.trackBarAcc.Edit.Properties.Orientation == System.Windows.Forms.Orientation.Vertical) {
				switch(verticalAmount) {
					case ScrollAmount.LargeDecrement:
						amount = -this.trackBarAcc.Edit.Properties.LargeChange;
						break;
					case ScrollAmount.SmallDecrement:
						amount = -this.trackBarAcc.Edit.Properties.SmallChange;
						break;
					case ScrollAmount.LargeIncrement:
						amount = this.trackBarAcc.Edit.Properties.LargeChange;
						break;
					case ScrollAmount.SmallIncrement:
						amount = this.trackBarAcc.Edit.Properties.SmallChange;
						break;
				}
			} else {
				switch(horizontalAmount) {
					case ScrollAmount.LargeDecrement:
						amount = -this.trackBarAcc.Edit.Properties.LargeChange;
						break;
					case ScrollAmount.SmallDecrement:
						amount = -this.trackBarAcc.Edit.Properties.SmallChange;
						break;
					case ScrollAmount.LargeIncrement:
						amount = this.trackBarAcc.Edit.Properties.LargeChange;
						break;
					case ScrollAmount.SmallIncrement:
						amount = this.trackBarAcc.Edit.Properties.SmallChange;
						break;
				}
			}
			return amount;
		}
		/// <summary>
		/// Example: a horizontal bar with Minimum 0 and Maximum 10 and horizontalPercent 33.3 gives
		/// 3.33, which the int cast truncates to 3; on a vertical bar only verticalPercent is used.
		/// </summary>
		public virtual void SetScrollPercent(double horizontalPercent, double verticalPercent) {
			int maximum = trackBarAcc.Edit.Properties.Maximum;
			int minimum = trackBarAcc.Edit.Properties.Minimum;
			if(trackBarAcc.Edit.Properties.Orientation == Orientation.Vertical) {
				trackBarAcc.Edit.Value = (int)(verticalPercent * (maximum - minimum) / 100.0 + minimum);
				return;
			}
			trackBarAcc.Edit.Value = (int)(horizontalPercent * (maximum - minimum) / 100.0 + minimum);
		}
	}
}

namespace DevExpress.Accessibility {
	/// <summary>
	/// Adds nothing beyond passing the repository item to TrackBarAccessible, so it behaves exactly
	/// like the base accessible.
	/// </summary>
	public class ZoomTrackBarAccessible : TrackBarAccessible {
		public ZoomTrackBarAccessible(RepositoryItem item) : base(item) {}
	}
}
