// Stand-in for the DevExpress library: DevExpress.Utils.Layout.TablePanelEntityStyle.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Layout
{
    public enum TablePanelEntityStyle
    {
        AutoSize, Absolute, Relative
    }
}
