/*
 * Supplies tab buttons drawn in 3D style, creating a new painter on each request.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabButtonsPanelStyle3DPainter : BaseTabButtonsPanelPainter {
        public override BaseButtonPainter GetButtonPainter() {
            return new TabButtonStyle3DPainter();
        }
    }
}
