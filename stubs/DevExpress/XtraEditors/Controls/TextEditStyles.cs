// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.TextEditStyles.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum TextEditStyles
    {
        Standard, DisableTextEditor, HideTextEditor
    }
}
