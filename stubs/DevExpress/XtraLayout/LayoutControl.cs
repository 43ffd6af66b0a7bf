// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    public class LayoutControl : Panel
    {
    }
}
