// Stand-in for the DevExpress library: DevExpress.Utils.FormatType.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum FormatType
    {
        None, Numeric, DateTime, Custom
    }
}
