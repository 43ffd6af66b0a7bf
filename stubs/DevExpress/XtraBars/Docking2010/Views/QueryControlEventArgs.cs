// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs.
using System;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking2010.Views
{
    /// <summary>Asks the handler for the control a document shows.</summary>
    public class QueryControlEventArgs : EventArgs
    {
        public QueryControlEventArgs(BaseDocument document) { Document = document; }
        public BaseDocument Document { get; }
        public Control Control { get; set; }
    }
}
