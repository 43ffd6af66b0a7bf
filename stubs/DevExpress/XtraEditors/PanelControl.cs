// Stand-in for the DevExpress library: DevExpress.XtraEditors.PanelControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class PanelControl : Panel
    {
    }
}
