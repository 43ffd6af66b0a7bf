// Stand-in for the DevExpress library: DevExpress.Utils.FlyoutPanelState.
using System;

namespace DevExpress.Utils
{
    public class FlyoutPanelState
    {
        readonly FlyoutPanel panel;
        internal FlyoutPanelState(FlyoutPanel panel) { this.panel = panel; }
        public bool IsActive { get { return panel.Visible; } }
    }
}
