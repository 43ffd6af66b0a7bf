// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridView.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : DevExpress.XtraGrid.Views.Base.BaseView
    {
    }
}
