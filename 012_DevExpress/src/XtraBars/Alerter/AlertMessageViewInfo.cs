/*
 * An auto-height alert view info that also grows the owner form by the top element's height.
 */
using System.Windows.Forms;
namespace DevExpress.XtraBars.Alerter {
	public class AlertMessageViewInfo : AlertAutoHeightViewInfo {
		public AlertMessageViewInfo(AlertFormCore form)
			: base(form) {
		}
		protected override void PatchFormHeight() {
			base.PatchFormHeight();
			Owner.Height += topElementHeight;
		}
	}
}
