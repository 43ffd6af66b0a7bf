// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipControllerShowEventArgs.
using System;

namespace DevExpress.Utils
{
    /// <summary>What a tool tip controller shows.</summary>
    public class ToolTipControllerShowEventArgs : EventArgs
    {
        public SuperToolTip SuperTip { get; set; }
        public ToolTipType ToolTipType { get; set; }
        public string ToolTip { get; set; } = "";
        public string Title { get; set; } = "";
    }
}
