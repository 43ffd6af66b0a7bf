// Stand-in for the DevExpress library: DevExpress.XtraGrid.ViewOperationEventArgs.
using System;

namespace DevExpress.XtraGrid
{
    public class ViewOperationEventArgs : EventArgs
    {
        public ViewOperationEventArgs(DevExpress.XtraGrid.Views.Base.BaseView view) { View = view; }
        public DevExpress.XtraGrid.Views.Base.BaseView View { get; }
    }
}
