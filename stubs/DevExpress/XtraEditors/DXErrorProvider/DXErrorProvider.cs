// Stand-in for the DevExpress library: DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.DXErrorProvider
{
    public class DXErrorProvider : ErrorProvider
    {
    }
}
