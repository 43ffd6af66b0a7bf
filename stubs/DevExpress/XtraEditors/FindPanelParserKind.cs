// Stand-in for the DevExpress library: DevExpress.XtraEditors.FindPanelParserKind.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public enum FindPanelParserKind
    {
        Default, And, Or, Exact, Mixed, Custom
    }
}
