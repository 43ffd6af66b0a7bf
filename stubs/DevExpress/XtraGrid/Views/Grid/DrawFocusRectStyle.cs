// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum DrawFocusRectStyle
    {
        None, CellFocus, RowFocus, RowFullFocus, Default
    }
}
