// Stand-in for the DevExpress library: DevExpress.Utils.FlyoutPanelBeakPanelOptions.
using System;
using System.Drawing;

namespace DevExpress.Utils
{
    public class FlyoutPanelBeakPanelOptions
    {
        public Color BackColor { get; set; }
    }
}
