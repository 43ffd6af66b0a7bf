// Stand-in for the DevExpress library: DevExpress.Utils.DXMouseEventArgs.
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>Mouse event data that a handler may mark as handled.</summary>
    public class DXMouseEventArgs : MouseEventArgs
    {
        public DXMouseEventArgs(MouseButtons buttons, int clicks, int x, int y, int delta) : base(buttons, clicks, x, y, delta) { }
        public bool Handled { get; set; }
        /// <summary>The event data as DXMouseEventArgs: the same object when it is one, else a copy.</summary>
        public static DXMouseEventArgs GetMouseArgs(MouseEventArgs e) { return e as DXMouseEventArgs ?? new DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta); }
    }
}
