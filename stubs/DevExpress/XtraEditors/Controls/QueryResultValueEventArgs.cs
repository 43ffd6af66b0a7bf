// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.QueryResultValueEventArgs.
using System;

namespace DevExpress.XtraEditors.Controls
{
    public class QueryResultValueEventArgs : EventArgs
    {
        public object Value { get; set; }
    }
}
