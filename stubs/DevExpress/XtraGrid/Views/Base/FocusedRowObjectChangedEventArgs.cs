// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Base
{
    public class FocusedRowObjectChangedEventArgs : EventArgs
    {
        public FocusedRowObjectChangedEventArgs(int focusedRowHandle, object row) { FocusedRowHandle = focusedRowHandle; Row = row; }
        public int FocusedRowHandle { get; private set; }
        public object Row { get; private set; }
    }
}
