// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Layout.LayoutView.
using System;

namespace DevExpress.XtraGrid.Views.Layout
{
    public class LayoutView : DevExpress.XtraGrid.Views.Base.ColumnView
    {
    }
}
