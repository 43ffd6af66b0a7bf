// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowFilterEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>Whether a data-source row is shown: Visible with Handled set overrides the view's filter.</summary>
    public class RowFilterEventArgs : EventArgs
    {
        public RowFilterEventArgs(int listSourceRow, bool visible) { ListSourceRow = listSourceRow; Visible = visible; }
        public int ListSourceRow { get; }
        public bool Visible { get; set; }
        public bool Handled { get; set; }
    }
}
