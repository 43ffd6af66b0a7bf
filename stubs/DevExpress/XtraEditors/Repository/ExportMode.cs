// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.ExportMode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public enum ExportMode
    {
        Default, Value, DisplayText
    }
}
