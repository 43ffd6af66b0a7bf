// Stand-in for the DevExpress library: DevExpress.XtraEditors.Mask.MaskType.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType
    {
        None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom
    }
}
