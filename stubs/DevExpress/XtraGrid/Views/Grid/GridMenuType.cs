// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridMenuType.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GridMenuType
    {
        User, Summary, Column, Group, Row, AutoFilter
    }
}
