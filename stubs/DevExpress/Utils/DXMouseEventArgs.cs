// Stand-in for the DevExpress library: DevExpress.Utils.DXMouseEventArgs.
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>Mouse event data that a handler may mark as handled.</summary>
    public class DXMouseEventArgs : MouseEventArgs
    {
        public DXMouseEventArgs(MouseButtons buttons, int clicks, int x, int y, int delta) : base(buttons, clicks, x, y, delta) { }
        public bool Handled { get; set; }
    }
}
