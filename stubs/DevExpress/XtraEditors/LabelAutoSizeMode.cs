// Stand-in for the DevExpress library: DevExpress.XtraEditors.LabelAutoSizeMode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public enum LabelAutoSizeMode
    {
        Default, None, Horizontal, Vertical, UseMinimumSize
    }
}
