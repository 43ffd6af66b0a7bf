// Stand-in for the DevExpress library: DevExpress.Utils.FlyoutPanelButtonOptions.
using System;
using System.Collections.Generic;
using DevExpress.XtraEditors.ButtonPanel;

namespace DevExpress.Utils
{
    public class FlyoutPanelButtonOptions
    {
        public FlyoutPanelButtonOptions() { Buttons = new List<IBaseButton>(); }
        public FlyoutPanelButtonPanelLocation ButtonPanelLocation { get; set; }
        public List<IBaseButton> Buttons { get; private set; }
    }
}
