// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CloseUpEventArgs.
using System;

namespace DevExpress.XtraEditors.Controls
{
    public class CloseUpEventArgs : EventArgs
    {
        public CloseUpEventArgs(bool acceptValue) { AcceptValue = acceptValue; }
        public bool AcceptValue { get; set; }
        public object Value { get; set; }
    }
}
