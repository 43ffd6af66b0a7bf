/*
 * Supplies flat-style tab buttons, creating a new button painter on each call.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabButtonsPanelFlatPainter : BaseTabButtonsPanelPainter {
        public override BaseButtonPainter GetButtonPainter() {
            return new TabButtonFlatPainter();
        }
    }
}
