// Stand-in for the DevExpress library: DevExpress.XtraEditors.Mask.AutoCompleteType.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Mask
{
    public enum AutoCompleteType
    {
        Default, None, Strong, Optimistic
    }
}
