// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CloseUpEventArgs.
using System;

namespace DevExpress.XtraEditors.Controls
{
    public class CloseUpEventArgs : EventArgs
    {
        public CloseUpEventArgs(bool acceptValue) { AcceptValue = acceptValue; }
        public CloseUpEventArgs(object value, bool acceptValue) { Value = value; AcceptValue = acceptValue; }
        public bool AcceptValue { get; set; }
        public object Value { get; set; }
    }
}
