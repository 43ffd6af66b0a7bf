// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridControl.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid
{
    public class GridControl : Control
    {
        public object DataSource { get; set; }
        public DevExpress.XtraGrid.Views.Base.BaseView MainView { get; set; }
    }
}
