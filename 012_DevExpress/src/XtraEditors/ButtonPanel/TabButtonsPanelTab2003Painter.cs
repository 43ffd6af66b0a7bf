/*
 * Supplies Office 2003-style tab-button painters, creating a new one on each request.
 */
namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabButtonsPanelTab2003Painter : BaseTabButtonsPanelPainter {
        public override BaseButtonPainter GetButtonPainter() {
            return new TabButtonOffice2003Painter();
        }
    }
}
