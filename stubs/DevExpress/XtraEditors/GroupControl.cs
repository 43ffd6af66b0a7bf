// Stand-in for the DevExpress library: DevExpress.XtraEditors.GroupControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class GroupControl : GroupBox
    {
    }
}
