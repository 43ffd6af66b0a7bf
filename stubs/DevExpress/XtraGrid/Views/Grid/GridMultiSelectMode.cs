// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GridMultiSelectMode
    {
        RowSelect, CellSelect, CheckBoxRowSelect
    }
}
