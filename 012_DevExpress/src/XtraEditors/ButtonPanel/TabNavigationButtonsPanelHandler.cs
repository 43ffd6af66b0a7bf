/*
 * Handles mouse input for the tab navigation button panel: repaints go to the panel's owner and
 * hit tests to the panel's view info. A left press on a TabNavigationButton clicks it right away
 * instead of waiting for release.
 */
using System.Drawing;
using DevExpress.XtraEditors.ButtonsPanelControl;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ButtonPanel {
    public class TabNavigationButtonsPanelHandler : BaseButtonHandler, IButtonsPanelHandler {
        public TabNavigationButtonsPanelHandler(IButtonsPanel panel) {
            Panel = panel;
        }
        public IButtonsPanel Panel { get; private set; }
        protected override void Invalidate() {
            Panel.Owner.Invalidate();
        }
        protected override BaseButtonInfo CalcHitInfo(Point point) {
            return Panel.ViewInfo.CalcHitInfo(point);
        }
        /// <summary>
        /// Presses with any other mouse button, or on empty space, are ignored.
        /// </summary>
        public override void OnMouseDown(MouseEventArgs e) {
            if(e.Button == MouseButtons.Left) {
                BaseButtonInfo hitInfo = CalcHitInfo(e.Location);
                if(hitInfo != null) {
                    if(hitInfo.Button is TabNavigationButton) {
                        PerformClick(hitInfo.Button);
                        // Reset clears the hot and pressed tracking, so the button does not stay
                        // pressed after the click.
                        Reset();
                        return;
                    }
                    base.OnMouseDown(e);
                }
            }
        }
        protected override void PerformClick(IBaseButton button) {
            Panel.PerformClick(button);
        }
    }
}
