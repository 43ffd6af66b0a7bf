// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CheckStyles.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum CheckStyles
    {
        Standard, Radio, UserDefined
    }
}
