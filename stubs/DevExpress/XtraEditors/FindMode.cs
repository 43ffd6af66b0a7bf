// Stand-in for the DevExpress library: DevExpress.XtraEditors.FindMode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public enum FindMode
    {
        Default, Always, FindClick
    }
}
