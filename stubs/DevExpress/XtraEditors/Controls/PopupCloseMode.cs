// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.PopupCloseMode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum PopupCloseMode
    {
        Normal, Cancel, Immediate, CloseUpKey, ButtonClick
    }
}
