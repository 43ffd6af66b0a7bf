// Stand-in for the DevExpress library: DevExpress.Data.Filtering.FindPanelParserKind.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Data.Filtering
{
    public enum FindPanelParserKind
    {
        Default, And, Or, Exact, Mixed, Custom
    }
}
