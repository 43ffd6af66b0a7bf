// Stand-in for the DevExpress library: DevExpress.Utils.FlyoutPanelButtonPanelLocation.
using System;

namespace DevExpress.Utils
{
    public enum FlyoutPanelButtonPanelLocation { Top, Bottom, Left, Right }
}
