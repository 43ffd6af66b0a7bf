// Stand-in for the DevExpress library: DevExpress.XtraEditors.BaseEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class BaseEdit : TextBox
    {
    }
}
