// Stand-in for the DevExpress library: DevExpress.Utils.HyperlinkClickEventArgs.
using System;

namespace DevExpress.Utils
{
    public class HyperlinkClickEventArgs : EventArgs
    {
        public string Link { get; set; } = "";
        public string Text { get; set; } = "";
    }
}
