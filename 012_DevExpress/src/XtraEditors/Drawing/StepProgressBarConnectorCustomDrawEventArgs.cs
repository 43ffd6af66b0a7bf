/*
 * Carries one connector's geometry and pens to a custom-draw handler. The connector ends at the
 * current item's first connection point and starts at the previous item's second one. The painter
 * attaches one default-draw action through SetDefaultDraw before raising the event.
 */
using DevExpress.Utils.Drawing;
using System.Drawing;
using ViewInfo = DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.ViewInfo;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Drawing {
	public class StepProgressBarConnectorCustomDrawEventArgs : StepProgressBarCustomDrawEventArgsBase {
		ViewInfo.StepProgressBarItemViewInfo itemInfo;
		ViewInfo.StepProgressBarItemViewInfo prevItemInfo;
		public StepProgressBarConnectorCustomDrawEventArgs(GraphicsCache cache, ViewInfo.StepProgressBarItemViewInfo itemInfo, ViewInfo.StepProgressBarItemViewInfo prevItemInfo) : base(cache) {
			this.itemInfo = itemInfo;
			this.prevItemInfo = prevItemInfo;
		}
		public StepProgressBarItem Item { get { return itemInfo?.Item; } }
		public StepProgressBarItem PrevItem { get { return prevItemInfo?.Item; } }
		public Point StartConnectionPoint {
			// For the first item there is no previous item, so the start falls back to the finish
			// point and the connector has zero length.
			get { return prevItemInfo?.SecondConnectionPoint ?? itemInfo.FirstConnectionPoint; }
		}
		public Point FinishConnectionPoint {
			get { return itemInfo.FirstConnectionPoint; }
		}
		public Point ProgressConnectionPoint {
			get { return itemInfo.ProgressConnectionPoint; }
		}
		internal void SetDefaultDraw(MethodInvoker defaultDraw) {
			AddDefaultDrawAction(defaultDraw);
		}
		public Pen GetActiveConnectorPen() {
			return itemInfo.GetActiveConnectorPen(Cache);
		}
		public Pen GetInactiveConnectorPen() {
			return itemInfo.GetInactiveConnectorPen(Cache);
		}
	}
}
