// Stand-in for the DevExpress library: DevExpress.Utils.FlyoutPanelOptions.
using System;
using DevExpress.Utils.Win;

namespace DevExpress.Utils
{
    public class FlyoutPanelOptions
    {
        public PopupToolWindowAnchor AnchorType { get; set; }
        public bool CloseOnOuterClick { get; set; }
    }
}
