/*
 * Creates WXP-style tab-button painters. Every painter returned receives the tab control stored by
 * the constructor, and a new painter is made on each call.
 */
using DevExpress.XtraTab;

namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabButtonsPanelWXPPainter : BaseTabButtonsPanelPainter {
        IXtraTab tabControlCore;
        public TabButtonsPanelWXPPainter(IXtraTab tabControl)
            : base() {
            this.tabControlCore = tabControl;
        }

        public override BaseButtonPainter GetButtonPainter() {
            return new TabButtonWXPPainter(tabControlCore);
        }
    }
}
