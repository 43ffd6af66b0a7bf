// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.OpenLinkEventArgs.
using System;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>A link about to open; Handled keeps the editor from starting it.</summary>
    public class OpenLinkEventArgs : EventArgs
    {
        public OpenLinkEventArgs(object editValue) { EditValue = editValue; }
        public object EditValue { get; set; }
        public bool Handled { get; set; }
    }
}
