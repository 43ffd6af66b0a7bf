/*
 * Carries a drag point and the IDragInfo it belongs to; both are set in the constructor and
 * exposed read-only.
 */
using System.Drawing;
namespace DevExpress.XtraEditors.ViewInfo {
	public class DragInfoEventArgs {
	 IDragInfo infoCore;
	 Point point;
		public DragInfoEventArgs(IDragInfo info, Point p) {
			this.infoCore = info;
			this.point = p;
		}
		public Point Point { get { return point; } }
		public IDragInfo Info { get { return infoCore; } }
	}
}
