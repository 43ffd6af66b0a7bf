// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.BaseView.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid.Views.Base
{
    public class BaseView : Component
    {
        public DevExpress.XtraGrid.GridControl GridControl { get; set; }
    }
}
