// Stand-in for the DevExpress library: DevExpress.XtraEditors.FindPanelBehavior.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public enum FindPanelBehavior
    {
        Default, Filter, Search
    }
}
