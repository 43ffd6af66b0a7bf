// Stand-in for the DevExpress library: DevExpress.XtraEditors.SimpleButton.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class SimpleButton : Button
    {
    }
}
